' Describes one tax record for XML: several descriptive strings, a tax period, a tax amount and
' extra information text, all in the camt.053.001.02 namespace. XmlSerializer reads and writes the
' public obj fields, omitting any that are Nothing, and the XmlIgnore properties wrap them. The
' two object-typed members, Prd and TaxAmt, are created on first read of their properties. Reading
' them therefore adds empty Prd or TaxAmt elements to later output, while reading the string
' members never does.
Namespace camt_053_001_02

    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxRecord1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxRecord1

        ''' <summary>
        ''' Tp is plain text here, not the object type used for Tp in other classes of this
        ''' namespace, so it holds and writes exactly the string given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Tp", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As [String]

        ''' <summary>
        ''' Ctgy and CtgyDtls are stored as two separate strings, and this class does not check that
        ''' one agrees with the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Ctgy", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCtgy As [String]

        <System.Xml.Serialization.XmlElementAttribute("CtgyDtls", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCtgyDtls As [String]

        ''' <summary>
        ''' Like every string field in this class, Nothing leaves the element out and an empty
        ''' string writes an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DbtrSts", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDbtrSts As [String]

        <System.Xml.Serialization.XmlElementAttribute("CertId", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCertId As [String]

        <System.Xml.Serialization.XmlElementAttribute("FrmsCd", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFrmsCd As [String]

        ''' <summary>
        ''' With IsNullable False, a Nothing period means no Prd element, and an assigned TaxPeriod1
        ''' is written even if all of its members are empty.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Prd", Type:=GetType(TaxPeriod1), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrd As TaxPeriod1

        ''' <summary>
        ''' The tax amount follows the same rule: it is present in the XML exactly when this field
        ''' is not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TaxAmt", Type:=GetType(TaxAmount1), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTaxAmt As TaxAmount1

        ''' <summary>
        ''' Additional information is one string and produces at most one AddtlInf element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AddtlInf", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAddtlInf As [String]

        ''' <summary>
        ''' The string properties are pass-throughs: no default is supplied, and Nothing is returned
        ''' when the value is absent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As [String]
            Get
                Return Me.objTp
            End Get
            Set(ByVal Value As [String])
                Me.objTp = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Ctgy() As [String]
            Get
                Return Me.objCtgy
            End Get
            Set(ByVal Value As [String])
                Me.objCtgy = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CtgyDtls() As [String]
            Get
                Return Me.objCtgyDtls
            End Get
            Set(ByVal Value As [String])
                Me.objCtgyDtls = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DbtrSts() As [String]
            Get
                Return Me.objDbtrSts
            End Get
            Set(ByVal Value As [String])
                Me.objDbtrSts = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CertId() As [String]
            Get
                Return Me.objCertId
            End Get
            Set(ByVal Value As [String])
                Me.objCertId = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property FrmsCd() As [String]
            Get
                Return Me.objFrmsCd
            End Get
            Set(ByVal Value As [String])
                Me.objFrmsCd = Value
            End Set
        End Property

        ''' <summary>
        ''' This property and TaxAmt differ from the strings above in that their getters allocate a
        ''' value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Prd() As TaxPeriod1
            Get
                ' A first read stores a new TaxPeriod1, so code that only inspects Prd on a record
                ' without a period will cause an empty Prd element to be written later; test
                ' objPrd to detect absence.
                If (Me.objPrd Is Nothing) Then
                    Me.objPrd = New TaxPeriod1
                End If
                Return Me.objPrd
            End Get
            Set(ByVal Value As TaxPeriod1)
                Me.objPrd = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TaxAmt() As TaxAmount1
            Get
                ' Same lazy creation: reading TaxAmt on a record with no amount attaches an empty
                ' TaxAmount1 that XmlSerializer will then write.
                If (Me.objTaxAmt Is Nothing) Then
                    Me.objTaxAmt = New TaxAmount1
                End If
                Return Me.objTaxAmt
            End Get
            Set(ByVal Value As TaxAmount1)
                ' Assigning Nothing through the setter is the way to remove a TaxAmt element once
                ' it exists, since the getter will not return Nothing afterwards until the next
                ' read recreates it.
                Me.objTaxAmt = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AddtlInf() As [String]
            Get
                ' Returns Nothing when no additional information is held; no text is created.
                Return Me.objAddtlInf
            End Get
            Set(ByVal Value As [String])
                Me.objAddtlInf = Value
            End Set
        End Property
    End Class
End Namespace
