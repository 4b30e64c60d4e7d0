Option Strict Off
Option Explicit On

Namespace EBICS_H005_ebicsRequest

    Partial Public Class X509DataType

        ''' <summary>
        ''' The certificate of the X509Data choice list, as the key orders (HCS, HCA, PUB) set it:
        ''' setting it makes the certificate the only entry of Items.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property X509Certificate() As Byte()
            Get
                If Me.itemsElementNameField IsNot Nothing Then
                    For i As Integer = 0 To Me.itemsElementNameField.Length - 1
                        If Me.itemsElementNameField(i) = ItemsChoiceType.X509Certificate Then Return CType(Me.itemsField(i), Byte())
                    Next
                End If
                Return Nothing
            End Get
            Set(ByVal value As Byte())
                Me.itemsField = New Object() {value}
                Me.itemsElementNameField = New ItemsChoiceType() {ItemsChoiceType.X509Certificate}
            End Set
        End Property
    End Class

End Namespace
