' Gives AttributedAccountType the H003 schema type name HVTAccountInfoType and adds no members, so
' its content is whatever the base class serializes.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVTAccountInfoType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HVTAccountInfoType
    Inherits AttributedAccountType

End Class
