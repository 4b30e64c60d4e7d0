Option Strict Off
Option Explicit On

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="CanonicalizationMethod", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class CanonicalizationMethod
    Inherits CanonicalizationMethodType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="Reference", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class Reference
    Inherits ReferenceType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="RetrievalMethod", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class RetrievalMethod
    Inherits RetrievalMethodType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SignatureProperty", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class SignatureProperty
    Inherits SignaturePropertyType
End Class

''' <remarks/>
<System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SPKIData", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
Public Class SPKIData
    Inherits SPKIDataType
End Class
