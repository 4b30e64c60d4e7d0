Namespace camt_054_001_02
    ''' <summary>
    ''' Holds nine optional reference strings plus one nested Prtry object. Serializable also lets
    ''' runtime serialization copy the public fields. EditorBrowsable Advanced on the class and its
    ''' fields keeps them out of the default member lists in the editor and has no effect at run
    ''' time.
    ''' </summary>
    <System.Serializable(), _
    System.Xml.Serialization.XmlType(TypeName:="TransactionReferences2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TransactionReferences2

        ''' <summary>
        ''' XmlSerializer writes public fields in declaration order, so moving a field here changes
        ''' the element order of every document written. Form Qualified places the element in the
        ''' camt.054.001.02 namespace. IsNullable False means a field left as Nothing is omitted
        ''' entirely rather than written with xsi:nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="MsgId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __MsgId As String

        ''' <summary>
        ''' None of the string fields is checked for length or pattern. Whatever the caller assigns
        ''' is emitted as element text, an empty string still produces an empty element, and only
        ''' Nothing drops the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="AcctSvcrRef", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AcctSvcrRef As String

        <System.Xml.Serialization.XmlElement(ElementName:="PmtInfId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __PmtInfId As String

        <System.Xml.Serialization.XmlElement(ElementName:="InstrId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __InstrId As String

        <System.Xml.Serialization.XmlElement(ElementName:="EndToEndId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __EndToEndId As String

        <System.Xml.Serialization.XmlElement(ElementName:="TxId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TxId As String

        <System.Xml.Serialization.XmlElement(ElementName:="MndtId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __MndtId As String

        <System.Xml.Serialization.XmlElement(ElementName:="ChqNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __ChqNb As String

        <System.Xml.Serialization.XmlElement(ElementName:="ClrSysRef", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __ClrSysRef As String

        ''' <summary>
        ''' Type pins this element to ProprietaryReference1, and the element holds that object's own
        ''' fields as child elements in the same namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Type:=GetType(ProprietaryReference1), ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Prtry As ProprietaryReference1

        ''' <summary>
        ''' XmlIgnore stops the serializer from mapping this property as a second member next to the
        ''' field it wraps. The property itself only passes the value through, with no validation.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property MsgId() As String
            Get
                Return Me.__MsgId
            End Get
            Set(ByVal value As String)
                Me.__MsgId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property AcctSvcrRef() As String
            Get
                Return Me.__AcctSvcrRef
            End Get
            Set(ByVal value As String)
                Me.__AcctSvcrRef = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property PmtInfId() As String
            Get
                Return Me.__PmtInfId
            End Get
            Set(ByVal value As String)
                Me.__PmtInfId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property InstrId() As String
            Get
                Return Me.__InstrId
            End Get
            Set(ByVal value As String)
                Me.__InstrId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property EndToEndId() As String
            Get
                Return Me.__EndToEndId
            End Get
            Set(ByVal value As String)
                Me.__EndToEndId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TxId() As String
            Get
                Return Me.__TxId
            End Get
            Set(ByVal value As String)
                Me.__TxId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property MndtId() As String
            Get
                Return Me.__MndtId
            End Get
            Set(ByVal value As String)
                Me.__MndtId = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property ChqNb() As String
            Get
                Return Me.__ChqNb
            End Get
            Set(ByVal value As String)
                Me.__ChqNb = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property ClrSysRef() As String
            Get
                Return Me.__ClrSysRef
            End Get
            Set(ByVal value As String)
                Me.__ClrSysRef = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the string properties, the getter has a side effect. When the field is Nothing,
        ''' it stores a new empty ProprietaryReference1 before returning it. After the first read
        ''' the field is no longer Nothing, so the serializer writes a Prtry element even if nothing
        ''' was filled in. To test whether a value was received without creating one, read __Prtry
        ''' directly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Prtry() As ProprietaryReference1
            Get
                ' Example: on a fresh object __Prtry is Nothing, so the first Get assigns a new
                ' instance and returns it. A second Get returns that same instance, so changes
                ' made through either reference end up in one object.
                If (Me.__Prtry Is Nothing) Then
                    Me.__Prtry = New ProprietaryReference1()
                End If
                Return Me.__Prtry
            End Get
            Set(ByVal value As ProprietaryReference1)
                ' Assigning Nothing removes the element from the output again, and the next Get
                ' then creates a fresh empty instance.
                Me.__Prtry = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to create instances while
        ''' reading. It leaves every field Nothing, and reading fills only the fields whose elements
        ''' are present. Absent elements therefore stay Nothing, because deserialization sets the
        ''' fields directly and never runs the lazy getters.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Pairs two plain strings, Nm and CtryOfRes, with three nested serializable objects: PstlAdr,
    ''' Id and CtctDtls. Each is written as a qualified child element in field order.
    ''' </summary>
    <System.Serializable(), _
    System.Xml.Serialization.XmlType(TypeName:="PartyIdentification32", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class PartyIdentification32

        <System.Xml.Serialization.XmlElement(ElementName:="Nm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Nm As String

        <System.Xml.Serialization.XmlElement(Type:=GetType(PostalAddress6), ElementName:="PstlAdr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __PstlAdr As PostalAddress6

        ''' <summary>
        ''' Id is mapped as a child element, not an XML attribute, and the Party6Choice instance
        ''' supplies its content.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Type:=GetType(Party6Choice), ElementName:="Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Id As Party6Choice

        ''' <summary>
        ''' Kept as free text, with no format check in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="CtryOfRes", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CtryOfRes As String

        <System.Xml.Serialization.XmlElement(Type:=GetType(ContactDetails2), ElementName:="CtctDtls", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CtctDtls As ContactDetails2

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Nm() As String
            Get
                Return Me.__Nm
            End Get
            Set(ByVal value As String)
                Me.__Nm = value
            End Set
        End Property

        ''' <summary>
        ''' Same lazy pattern as the other object properties. Code such as party.PstlAdr followed by
        ''' a member assignment works on a new object. From then on, however, the party also writes
        ''' a PstlAdr element, even if the assignment stored nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property PstlAdr() As PostalAddress6
            Get
                If (Me.__PstlAdr Is Nothing) Then
                    Me.__PstlAdr = New PostalAddress6()
                End If
                Return Me.__PstlAdr
            End Get
            Set(ByVal value As PostalAddress6)
                Me.__PstlAdr = value
            End Set
        End Property

        ''' <summary>
        ''' After the first read this returns the same stored instance each time. Replacing it
        ''' through the setter drops whatever the previous instance held from the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Id() As Party6Choice
            Get
                If (Me.__Id Is Nothing) Then
                    Me.__Id = New Party6Choice()
                End If
                Return Me.__Id
            End Get
            Set(ByVal value As Party6Choice)
                Me.__Id = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CtryOfRes() As String
            Get
                Return Me.__CtryOfRes
            End Get
            Set(ByVal value As String)
                Me.__CtryOfRes = value
            End Set
        End Property

        ''' <summary>
        ''' Reading this on a party that had no CtctDtls element creates one, which adds an empty
        ''' CtctDtls element on the next serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CtctDtls() As ContactDetails2
            Get
                If (Me.__CtctDtls Is Nothing) Then
                    Me.__CtctDtls = New ContactDetails2()
                End If
                Return Me.__CtctDtls
            End Get
            Set(ByVal value As ContactDetails2)
                Me.__CtctDtls = value
            End Set
        End Property

        ''' <summary>
        ''' Parameterless constructor required by XmlSerializer. All five fields start as Nothing,
        ''' so a new party serializes with no child elements until something is set.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Groups nine single institution identifications, all of type
    ''' BranchAndFinancialInstitutionIdentification4, plus a repeating list of Prtry entries. The
    ''' nine are told apart only by element name.
    ''' </summary>
    <System.Serializable(), _
    System.Xml.Serialization.XmlType(TypeName:="TransactionAgents2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TransactionAgents2

        ''' <summary>
        ''' Every one of the nine agent fields shares one type, so the element name is the only
        ''' thing that distinguishes them in the XML. Assigning an instance to the wrong field
        ''' changes which element it is written under, and no error is raised.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="DbtrAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __DbtrAgt As BranchAndFinancialInstitutionIdentification4

        <System.Xml.Serialization.XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="CdtrAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdtrAgt As BranchAndFinancialInstitutionIdentification4

        ''' <summary>
        ''' IntrmyAgt1 to IntrmyAgt3 are three separate fields rather than a list. At most three
        ''' such elements can be carried, each at its fixed position in the field order.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="IntrmyAgt1", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __IntrmyAgt1 As BranchAndFinancialInstitutionIdentification4

        <System.Xml.Serialization.XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="IntrmyAgt2", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __IntrmyAgt2 As BranchAndFinancialInstitutionIdentification4

        <System.Xml.Serialization.XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="IntrmyAgt3", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __IntrmyAgt3 As BranchAndFinancialInstitutionIdentification4

        <System.Xml.Serialization.XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="RcvgAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __RcvgAgt As BranchAndFinancialInstitutionIdentification4

        <System.Xml.Serialization.XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="DlvrgAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __DlvrgAgt As BranchAndFinancialInstitutionIdentification4

        <System.Xml.Serialization.XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="IssgAgt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __IssgAgt As BranchAndFinancialInstitutionIdentification4

        ''' <summary>
        ''' SttlmPlc uses the same institution type as the agents, so it accepts the same nested
        ''' content.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="SttlmPlc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __SttlmPlc As BranchAndFinancialInstitutionIdentification4

        ''' <summary>
        ''' XmlElement on this collection field, with ProprietaryAgent2 as the item type, makes the
        ''' serializer write each item as its own Prtry element directly under the parent, with no
        ''' wrapping element. On reading, each Prtry element found is added as one item.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Type:=GetType(ProprietaryAgent2), ElementName:="Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __PrtryCollection As ProprietaryAgent2Collection

        ''' <summary>
        ''' Lazy getter: the first read stores a new empty institution object, which makes a DbtrAgt
        ''' element appear in later output. The same holds for each of the eight agent properties
        ''' that follow.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property DbtrAgt() As BranchAndFinancialInstitutionIdentification4
            Get
                If (Me.__DbtrAgt Is Nothing) Then
                    Me.__DbtrAgt = New BranchAndFinancialInstitutionIdentification4()
                End If
                Return Me.__DbtrAgt
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__DbtrAgt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CdtrAgt() As BranchAndFinancialInstitutionIdentification4
            Get
                If (Me.__CdtrAgt Is Nothing) Then
                    Me.__CdtrAgt = New BranchAndFinancialInstitutionIdentification4()
                End If
                Return Me.__CdtrAgt
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__CdtrAgt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property IntrmyAgt1() As BranchAndFinancialInstitutionIdentification4
            Get
                ' Filling IntrmyAgt2 or IntrmyAgt3 does not require IntrmyAgt1 to be set. Each
                ' field is written independently whenever it is not Nothing.
                If (Me.__IntrmyAgt1 Is Nothing) Then
                    Me.__IntrmyAgt1 = New BranchAndFinancialInstitutionIdentification4()
                End If
                Return Me.__IntrmyAgt1
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__IntrmyAgt1 = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property IntrmyAgt2() As BranchAndFinancialInstitutionIdentification4
            Get
                If (Me.__IntrmyAgt2 Is Nothing) Then
                    Me.__IntrmyAgt2 = New BranchAndFinancialInstitutionIdentification4()
                End If
                Return Me.__IntrmyAgt2
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__IntrmyAgt2 = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property IntrmyAgt3() As BranchAndFinancialInstitutionIdentification4
            Get
                If (Me.__IntrmyAgt3 Is Nothing) Then
                    Me.__IntrmyAgt3 = New BranchAndFinancialInstitutionIdentification4()
                End If
                Return Me.__IntrmyAgt3
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__IntrmyAgt3 = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property RcvgAgt() As BranchAndFinancialInstitutionIdentification4
            Get
                If (Me.__RcvgAgt Is Nothing) Then
                    Me.__RcvgAgt = New BranchAndFinancialInstitutionIdentification4()
                End If
                Return Me.__RcvgAgt
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__RcvgAgt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property DlvrgAgt() As BranchAndFinancialInstitutionIdentification4
            Get
                If (Me.__DlvrgAgt Is Nothing) Then
                    Me.__DlvrgAgt = New BranchAndFinancialInstitutionIdentification4()
                End If
                Return Me.__DlvrgAgt
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__DlvrgAgt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property IssgAgt() As BranchAndFinancialInstitutionIdentification4
            Get
                If (Me.__IssgAgt Is Nothing) Then
                    Me.__IssgAgt = New BranchAndFinancialInstitutionIdentification4()
                End If
                Return Me.__IssgAgt
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__IssgAgt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property SttlmPlc() As BranchAndFinancialInstitutionIdentification4
            Get
                ' Reading SttlmPlc only to inspect it still creates the element, so check
                ' __SttlmPlc when presence matters.
                If (Me.__SttlmPlc Is Nothing) Then
                    Me.__SttlmPlc = New BranchAndFinancialInstitutionIdentification4()
                End If
                Return Me.__SttlmPlc
            End Get
            Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
                Me.__SttlmPlc = value
            End Set
        End Property

        ''' <summary>
        ''' An empty collection created here adds no Prtry elements to the output, so reading this
        ''' property does not change what is written. Only adding items does, which differs from the
        ''' single-object properties.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property PrtryCollection() As ProprietaryAgent2Collection
            Get
                If (Me.__PrtryCollection Is Nothing) Then
                    Me.__PrtryCollection = New ProprietaryAgent2Collection()
                End If
                Return Me.__PrtryCollection
            End Get
            Set(ByVal value As ProprietaryAgent2Collection)
                ' Setting Nothing is allowed. The serializer then writes no Prtry elements, and
                ' the next Get replaces it with an empty collection.
                Me.__PrtryCollection = value
            End Set
        End Property

        ''' <summary>
        ''' Parameterless constructor for XmlSerializer. All agent fields and the collection start
        ''' as Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Pairs a CdOrPrtry choice object with a plain Issr string, written in that order.
    ''' </summary>
    <System.Serializable(), _
    System.Xml.Serialization.XmlType(TypeName:="CreditorReferenceType2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
    System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CreditorReferenceType2

        ''' <summary>
        ''' The nested choice object supplies all content of the CdOrPrtry element.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Type:=GetType(CreditorReferenceType1Choice), ElementName:="CdOrPrtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CdOrPrtry As CreditorReferenceType1Choice

        <System.Xml.Serialization.XmlElement(ElementName:="Issr", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Issr As String

        ''' <summary>
        ''' Reading CdOrPrtry on an instance that had none creates an empty choice object, after
        ''' which an empty CdOrPrtry element is serialized ahead of Issr.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CdOrPrtry() As CreditorReferenceType1Choice
            Get
                If (Me.__CdOrPrtry Is Nothing) Then
                    Me.__CdOrPrtry = New CreditorReferenceType1Choice()
                End If
                Return Me.__CdOrPrtry
            End Get
            Set(ByVal value As CreditorReferenceType1Choice)
                Me.__CdOrPrtry = value
            End Set
        End Property

        ''' <summary>
        ''' Plain pass-through to __Issr. Nothing leaves the element out, and an empty string still
        ''' writes it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Issr() As String
            Get
                Return Me.__Issr
            End Get
            Set(ByVal value As String)
                Me.__Issr = value
            End Set
        End Property

        ''' <summary>
        ''' Parameterless constructor used by XmlSerializer. Both fields start as Nothing, so a new
        ''' instance serializes as an element with no children.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

End Namespace
