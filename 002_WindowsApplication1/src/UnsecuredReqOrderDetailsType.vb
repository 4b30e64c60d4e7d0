' Adds no members to OrderDetailsType. Only the XML type name UnsecuredReqOrderDetailsType and the
' Always editor visibility differ from the base type.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlType(TypeName:="UnsecuredReqOrderDetailsType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>  _
Public Class UnsecuredReqOrderDetailsType
    Inherits OrderDetailsType
    Public Sub New()
        MyBase.New
    End Sub
End Class
