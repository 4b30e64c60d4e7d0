' Declares the XML signature choice list for the EBICS_H005_HEV namespace: Item is written as
' ##any: and every other member as its own name.
Imports System.Xml.Serialization


Namespace EBICS_H005_HEV
'''<summary>
'''w3c ItemsChoiceType2
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=False, Namespace:="http://www.w3.org/2000/09/xmldsig#")> _
Public Enum ItemsChoiceType2
    <System.Xml.Serialization.XmlEnumAttribute("##any:")> _
    Item
    KeyName
    KeyValue
    MgmtData
    PGPData
    RetrievalMethod
    SPKIData
    X509Data
End Enum
End Namespace
