' Carries a set of contact details for XML: a name prefix code, a name, phone, mobile and fax
' numbers, an e-mail address and other text, all in the camt.053.001.02 namespace. XmlSerializer
' uses the public obj fields, and the XmlIgnore properties wrap them. The name prefix is an enum,
' which cannot hold Nothing, so a companion Specified flag records whether it is present. The
' NmPrfx setter raises that flag, and the string members show presence simply by being
' non-Nothing.
Namespace camt_053_001_02

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="ContactDetails2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ContactDetails2

        ''' <summary>
        ''' An enum field always holds some value, so it defaults to the enum's zero member even
        ''' when no prefix was sent; read objNmPrfxSpecified before trusting it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("NmPrfx", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNmPrfx As NamePrefix1Code
        ''' <summary>
        ''' XmlSerializer pairs this flag with objNmPrfx by name: it writes NmPrfx only when the
        ''' flag is True, and sets the flag to True when it reads an NmPrfx element. It is XmlIgnore
        ''' so the flag never appears in the XML itself.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNmPrfxSpecified As Boolean

        ''' <summary>
        ''' All the string fields in this class follow one rule: Nothing leaves the element out,
        ''' while an empty string writes an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Nm", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNm As [String]

        ''' <summary>
        ''' Phone numbers are kept as free text; this class does no format or length check before
        ''' they are written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PhneNb", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPhneNb As [String]

        <System.Xml.Serialization.XmlElementAttribute("MobNb", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objMobNb As [String]

        <System.Xml.Serialization.XmlElementAttribute("FaxNb", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFaxNb As [String]

        <System.Xml.Serialization.XmlElementAttribute("EmailAdr", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objEmailAdr As [String]

        ''' <summary>
        ''' Othr holds one string and is written as at most one Othr element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Othr", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objOthr As [String]

        ''' <summary>
        ''' This property and the others are XmlIgnore, so editing their names does not change the
        ''' XML; only the field attributes control element names.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property NmPrfx() As NamePrefix1Code
            Get
                ' Returns the stored enum value even when no prefix exists, so a zero-member
                ' result can mean either that prefix or no prefix at all.
                Return Me.objNmPrfx
            End Get
            Set(ByVal Value As NamePrefix1Code)
                Me.objNmPrfx = Value
                ' Any assignment marks the prefix as present, including assigning the zero member,
                ' so it will be written. No property clears the flag; to drop the element again,
                ' set objNmPrfxSpecified to False directly.
                Me.objNmPrfxSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Nm() As [String]
            Get
                ' Returns Nothing when no name is held; no default object or string is created.
                Return Me.objNm
            End Get
            Set(ByVal Value As [String])
                Me.objNm = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PhneNb() As [String]
            Get
                Return Me.objPhneNb
            End Get
            Set(ByVal Value As [String])
                Me.objPhneNb = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property MobNb() As [String]
            Get
                Return Me.objMobNb
            End Get
            Set(ByVal Value As [String])
                Me.objMobNb = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property FaxNb() As [String]
            Get
                Return Me.objFaxNb
            End Get
            Set(ByVal Value As [String])
                Me.objFaxNb = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property EmailAdr() As [String]
            Get
                ' The address is stored and written as given, with no check that it is a valid
                ' e-mail address.
                Return Me.objEmailAdr
            End Get
            Set(ByVal Value As [String])
                Me.objEmailAdr = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Othr() As [String]
            Get
                Return Me.objOthr
            End Get
            Set(ByVal Value As [String])
                Me.objOthr = Value
            End Set
        End Property
    End Class
End Namespace
