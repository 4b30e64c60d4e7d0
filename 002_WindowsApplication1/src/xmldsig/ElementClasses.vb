Option Strict Off
Option Explicit On

Namespace xmldsig

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="CanonicalizationMethod", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class CanonicalizationMethod
        Inherits CanonicalizationMethodType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="DigestMethod", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class DigestMethod
        Inherits DigestMethodType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="DSAKeyValue", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class DSAKeyValue
        Inherits DSAKeyValueType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="KeyInfo", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class KeyInfo
        Inherits KeyInfoType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="KeyValue", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class KeyValue
        Inherits KeyValueType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="PGPData", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class PGPData
        Inherits PGPDataType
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
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="RSAKeyValue", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class RSAKeyValue
        Inherits RSAKeyValueType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SignatureMethod", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class SignatureMethod
        Inherits SignatureMethodType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SignatureProperty", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class SignatureProperty
        Inherits SignaturePropertyType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SignatureValue", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class SignatureValue
        Inherits SignatureValueType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SignedInfo", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class SignedInfo
        Inherits SignedInfoType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="SPKIData", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class SPKIData
        Inherits SPKIDataType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="Transform", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class Transform
        Inherits TransformType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="Transforms", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class Transforms
        Inherits TransformsType
    End Class

    ''' <remarks/>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlRoot(ElementName:="X509Data", [Namespace]:="http://www.w3.org/2000/09/xmldsig#", IsNullable:=False)> _
    Public Class X509Data
        Inherits X509DataType
    End Class

End Namespace
