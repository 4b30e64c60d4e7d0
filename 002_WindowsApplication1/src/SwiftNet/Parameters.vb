' Root Parameters element in the fta.param namespace, with all its content inherited from
' Parameter_Type.
Imports System.Xml.Serialization

Namespace SwiftNet
<System.Xml.Serialization.XmlRootAttribute("Parameters", Namespace:="urn:swift:sag:xsd:fta.param.1.0", IsNullable:=False)> _
<System.Serializable()> _
Public Class Parameters
    Inherits Parameter_Type

    Sub New()
        MyBase.New()
    End Sub
End Class
End Namespace
