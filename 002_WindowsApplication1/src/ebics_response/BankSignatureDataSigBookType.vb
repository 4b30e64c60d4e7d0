' Root class for a BankSignatureData document holding one order signature. The signature bytes
' appear as base64 text inside the OrderSignature element. Child elements with other names are
' collected in Any, so they survive a read followed by a write.
Imports System.Xml.Serialization
Namespace ebics_response
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002"), _
 System.Xml.Serialization.XmlRootAttribute("BankSignatureData", [Namespace]:="http://www.ebics.org/H002", IsNullable:=False)> _
Public Class BankSignatureDataSigBookType

    Public OrderSignature As BankSignatureDataSigBookTypeOrderSignature

    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlElement
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
Public Class BankSignatureDataSigBookTypeOrderSignature

    <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")> _
    Public Value() As Byte
End Class

End Namespace
