' Describes an account as XML: an identification choice, an account type, a currency and a name,
' all bound to the camt.053.001.02 namespace. XmlSerializer works only on the public obj fields,
' and the XmlIgnore properties wrap them for code. The Id and Tp getters create an empty child on
' first read, while the Ccy and Nm getters return whatever string is stored, including Nothing.
Namespace camt_053_001_02

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashAccount16", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashAccount16

        ''' <summary>
        ''' A Nothing value here leaves out the Id element, because IsNullable is False; once an
        ''' object is assigned, an Id element is written even if all of its contents are empty.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Id", Type:=GetType(AccountIdentification4Choice), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objId As AccountIdentification4Choice

        <System.Xml.Serialization.XmlElementAttribute("Tp", Type:=GetType(CashAccountType2), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As CashAccountType2

        ''' <summary>
        ''' The currency is kept as plain text and written exactly as stored; nothing in this class
        ''' checks its length or letters.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Ccy", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCcy As [String]

        ''' <summary>
        ''' Setting the name to Nothing leaves Nm out of the XML, while an empty string still writes
        ''' an empty Nm element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Nm", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNm As [String]

        ''' <summary>
        ''' Properties are excluded from serialization so that each value travels once, through its
        ''' obj field.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Id() As AccountIdentification4Choice
            Get
                ' The first read assigns a new AccountIdentification4Choice, so reading Id on an
                ' account received without one makes a later write include an empty Id element;
                ' test objId for Nothing to detect absence instead.
                If (Me.objId Is Nothing) Then
                    Me.objId = New AccountIdentification4Choice
                End If
                Return Me.objId
            End Get
            Set(ByVal Value As AccountIdentification4Choice)
                Me.objId = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As CashAccountType2
            Get
                ' Same lazy creation as Id: reading Tp on an account without a type gives it an
                ' empty type object that will be serialized.
                If (Me.objTp Is Nothing) Then
                    Me.objTp = New CashAccountType2
                End If
                Return Me.objTp
            End Get
            Set(ByVal Value As CashAccountType2)
                Me.objTp = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Ccy() As [String]
            Get
                ' Returns the stored text without a default, so Nothing means no Ccy element was
                ' present or set.
                Return Me.objCcy
            End Get
            Set(ByVal Value As [String])
                Me.objCcy = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Nm() As [String]
            Get
                ' Like Ccy, this returns Nothing when no name is held, and it never creates a
                ' value.
                Return Me.objNm
            End Get
            Set(ByVal Value As [String])
                Me.objNm = Value
            End Set
        End Property
    End Class
End Namespace
