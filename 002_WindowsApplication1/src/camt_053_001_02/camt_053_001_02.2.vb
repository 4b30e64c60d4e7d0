' Maps parts of the camt.053.001.02 cash-statement XML schema onto classes for .NET XmlSerializer.
' Each class keeps its data in public obj-prefixed fields, and those fields carry the element
' names and the ISO 20022 namespace that the serializer reads and writes. Matching properties
' marked XmlIgnore wrap those same fields for program code. Getters for class-typed and
' collection-typed members create an empty instance on first read, so callers can chain through
' nested parts without null checks. Reading such a getter also leaves a non-null field behind, and
' the serializer then writes that field as an element.
Option Explicit
Option Strict

Imports System.Xml.Serialization



Namespace camt_053_001_02
	
	''' <summary>
	''' Serializer shape of a party: an optional name, postal address, identification, country of
	''' residence and contact details, each written as a qualified child element in the camt.053
	''' namespace. XmlType gives the schema type name, so it stays PartyIdentification32 even if the
	''' class is renamed. EditorBrowsable Advanced only hides the class and its fields from
	''' IntelliSense in default editor settings; it has no effect on serialization.
	''' </summary>
	<System.Serializable(),  _
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="PartyIdentification32", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class PartyIdentification32
		''' <summary>
		''' IsNullable false means a Nothing value is left out of the output entirely rather than
		''' written as an xsi:nil element. The Nm property below is the accessor for this field and
		''' does no lazy creation, so Nothing stays Nothing.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objNm As String
		
		''' <summary>
		''' The field, not the PstlAdr property, is what the serializer sees, so presence in the XML
		''' depends only on whether this field is Nothing. To test whether an address was supplied,
		''' check this field directly, because reading the property creates one.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(PostalAddress6), ElementName:="PstlAdr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objPstlAdr As PostalAddress6
		
		''' <summary>
		''' Party6Choice is serialized as a nested Id element. Whatever alternatives it holds are
		''' defined in that class, not here.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Party6Choice), ElementName:="Id", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objId As Party6Choice
		
		''' <summary>
		''' Stored and written as plain text. Nothing in this class checks its length or format
		''' against the schema, so any string set here is emitted as given.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="CtryOfRes", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objCtryOfRes As String
		
		''' <summary>
		''' Same presence rule as objPstlAdr: Nothing omits the CtctDtls element, and any non-null
		''' instance is written, even if it is empty.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ContactDetails2), ElementName:="CtctDtls", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objCtctDtls As ContactDetails2
		
		''' <summary>
		''' XmlIgnore stops the serializer from also emitting this property, which would otherwise
		''' duplicate the Nm element already produced from objNm.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Nm() As String
			Get
				Return objNm
			End Get
			Set
				objNm = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property PstlAdr() As PostalAddress6
			Get
				' Lazy creation: if p is new and code only evaluates p.PstlAdr to look inside it,
				' objPstlAdr becomes an empty PostalAddress6 and the serialized party gains a
				' PstlAdr element that was never filled in.
				If (objPstlAdr Is Nothing) Then objPstlAdr = New PostalAddress6
				Return objPstlAdr
			End Get
			Set
				' Assigning Nothing clears the field so the element is dropped on output. A later
				' read of the getter recreates an empty instance.
				objPstlAdr = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Id() As Party6Choice
			Get
				' Same lazy pattern as PstlAdr. Reading Id on a party deserialized without an Id
				' element returns a fresh Party6Choice and makes the element appear when the
				' object is serialized again.
				If (objId Is Nothing) Then objId = New Party6Choice
				Return objId
			End Get
			Set
				objId = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property CtryOfRes() As String
			Get
				Return objCtryOfRes
			End Get
			Set
				objCtryOfRes = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property CtctDtls() As ContactDetails2
			Get
				' Creates ContactDetails2 on demand. Callers can therefore write p.CtctDtls and
				' set a member without first constructing the object.
				If (objCtctDtls Is Nothing) Then objCtctDtls = New ContactDetails2
				Return objCtctDtls
			End Get
			Set
				objCtctDtls = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Groups the financial institutions involved in a transaction. Nine optional single-agent
	''' slots share the type BranchAndFinancialInstitutionIdentification4 and are told apart only by
	''' their element names, and a repeating list holds proprietary agents. Every slot is
	''' independent, so any subset may be present.
	''' </summary>
	<System.Serializable(),  _
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransactionAgents2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class TransactionAgents2
		''' <summary>
		''' Because nine fields share one CLR type, the element name on each attribute is the only
		''' thing that decides which XML element a given agent maps to. Copying an attribute between
		''' fields without changing ElementName would map two fields to the same element.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="DbtrAgt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objDbtrAgt As BranchAndFinancialInstitutionIdentification4
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="CdtrAgt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objCdtrAgt As BranchAndFinancialInstitutionIdentification4
		
		''' <summary>
		''' The three intermediary agents are separate fields with numbered element names rather
		''' than a collection. Each is written only when its own field is non-null, so setting
		''' IntrmyAgt2 without IntrmyAgt1 is possible here.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="IntrmyAgt1", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objIntrmyAgt1 As BranchAndFinancialInstitutionIdentification4
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="IntrmyAgt2", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objIntrmyAgt2 As BranchAndFinancialInstitutionIdentification4
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="IntrmyAgt3", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objIntrmyAgt3 As BranchAndFinancialInstitutionIdentification4
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="RcvgAgt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRcvgAgt As BranchAndFinancialInstitutionIdentification4
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="DlvrgAgt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objDlvrgAgt As BranchAndFinancialInstitutionIdentification4
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="IssgAgt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objIssgAgt As BranchAndFinancialInstitutionIdentification4
		
		''' <summary>
		''' The settlement place is typed as the same institution identification as the agents, so
		''' it is built and read exactly like them.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BranchAndFinancialInstitutionIdentification4), ElementName:="SttlmPlc", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objSttlmPlc As BranchAndFinancialInstitutionIdentification4
		
		''' <summary>
		''' Collection-typed member with an XmlElement attribute whose Type names the item class.
		''' The serializer writes the items as repeated Prtry elements directly inside this parent,
		''' with no wrapping list element, and on reading it gathers consecutive Prtry elements back
		''' into the collection.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ProprietaryAgent2), ElementName:="Prtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objPrtryCollection As ProprietaryAgent2Collection
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property DbtrAgt() As BranchAndFinancialInstitutionIdentification4
			Get
				' Each agent getter follows the same rule. For example, evaluating t.DbtrAgt just
				' to inspect it turns a Nothing objDbtrAgt into an empty instance, and t then
				' serializes with an empty DbtrAgt element.
				If (objDbtrAgt Is Nothing) Then objDbtrAgt = New BranchAndFinancialInstitutionIdentification4
				Return objDbtrAgt
			End Get
			Set
				objDbtrAgt = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property CdtrAgt() As BranchAndFinancialInstitutionIdentification4
			Get
				If (objCdtrAgt Is Nothing) Then objCdtrAgt = New BranchAndFinancialInstitutionIdentification4
				Return objCdtrAgt
			End Get
			Set
				objCdtrAgt = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property IntrmyAgt1() As BranchAndFinancialInstitutionIdentification4
			Get
				If (objIntrmyAgt1 Is Nothing) Then objIntrmyAgt1 = New BranchAndFinancialInstitutionIdentification4
				Return objIntrmyAgt1
			End Get
			Set
				objIntrmyAgt1 = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property IntrmyAgt2() As BranchAndFinancialInstitutionIdentification4
			Get
				If (objIntrmyAgt2 Is Nothing) Then objIntrmyAgt2 = New BranchAndFinancialInstitutionIdentification4
				Return objIntrmyAgt2
			End Get
			Set
				objIntrmyAgt2 = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property IntrmyAgt3() As BranchAndFinancialInstitutionIdentification4
			Get
				If (objIntrmyAgt3 Is Nothing) Then objIntrmyAgt3 = New BranchAndFinancialInstitutionIdentification4
				Return objIntrmyAgt3
			End Get
			Set
				objIntrmyAgt3 = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RcvgAgt() As BranchAndFinancialInstitutionIdentification4
			Get
				If (objRcvgAgt Is Nothing) Then objRcvgAgt = New BranchAndFinancialInstitutionIdentification4
				Return objRcvgAgt
			End Get
			Set
				objRcvgAgt = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property DlvrgAgt() As BranchAndFinancialInstitutionIdentification4
			Get
				If (objDlvrgAgt Is Nothing) Then objDlvrgAgt = New BranchAndFinancialInstitutionIdentification4
				Return objDlvrgAgt
			End Get
			Set
				objDlvrgAgt = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property IssgAgt() As BranchAndFinancialInstitutionIdentification4
			Get
				If (objIssgAgt Is Nothing) Then objIssgAgt = New BranchAndFinancialInstitutionIdentification4
				Return objIssgAgt
			End Get
			Set
				objIssgAgt = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property SttlmPlc() As BranchAndFinancialInstitutionIdentification4
			Get
				If (objSttlmPlc Is Nothing) Then objSttlmPlc = New BranchAndFinancialInstitutionIdentification4
				Return objSttlmPlc
			End Get
			Set
				objSttlmPlc = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property PrtryCollection() As ProprietaryAgent2Collection
			Get
				' Unlike the single-object getters, creating an empty collection here does not
				' change the output, since an empty flat collection produces no Prtry elements.
				' Callers can safely do t.PrtryCollection and add items.
				If (objPrtryCollection Is Nothing) Then objPrtryCollection = New ProprietaryAgent2Collection
				Return objPrtryCollection
			End Get
			Set
				' Assigning Nothing removes all Prtry elements from the output. A later read hands
				' back a new empty collection, not the previous one.
				objPrtryCollection = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Holds a creditor reference type as a nested code-or-proprietary choice plus an optional
	''' issuer string. Both are optional and written only when their fields are non-null.
	''' </summary>
	<System.Serializable(),  _
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="CreditorReferenceType2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class CreditorReferenceType2
		''' <summary>
		''' The alternatives inside CreditorReferenceType1Choice are defined in that class. This
		''' field only decides whether a CdOrPrtry element exists at all.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CreditorReferenceType1Choice), ElementName:="CdOrPrtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objCdOrPrtry As CreditorReferenceType1Choice
		
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Issr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objIssr As String
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property CdOrPrtry() As CreditorReferenceType1Choice
			Get
				' Lazily created, so code can set r.CdOrPrtry's members directly. Reading it on an
				' instance that had no CdOrPrtry element adds an empty one on the next
				' serialization.
				If (objCdOrPrtry Is Nothing) Then objCdOrPrtry = New CreditorReferenceType1Choice
				Return objCdOrPrtry
			End Get
			Set
				objCdOrPrtry = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Issr() As String
			Get
				' String members have no lazy default, so a missing Issr element reads back as
				' Nothing rather than an empty string.
				Return objIssr
			End Get
			Set
				objIssr = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Details of one transaction within a statement entry. It holds about twenty optional parts:
	''' references, amounts, availability, bank transaction code, charges, interest, related parties
	''' and agents, purpose, remittance, dates, price, quantities, instrument, tax, return reason,
	''' corporate action, safekeeping account and free text. Single parts are written when their
	''' field is non-null, and repeating parts are written as one element per collection item.
	''' </summary>
	<System.Serializable(),  _
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="EntryTransaction2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class EntryTransaction2
		''' <summary>
		''' Every complex field in this class uses the same presence rule: Nothing omits the element
		''' and any instance, even an empty one, writes it. Check the field, not the property, to
		''' learn whether the source XML contained the element.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionReferences2), ElementName:="Refs", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRefs As TransactionReferences2
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountAndCurrencyExchange3), ElementName:="AmtDtls", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objAmtDtls As AmountAndCurrencyExchange3
		
		''' <summary>
		''' Repeating member: each CashBalanceAvailability2 in the collection becomes one Avlbty
		''' element at this level, with no wrapper. Deserialization fills it from consecutive Avlbty
		''' elements.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CashBalanceAvailability2), ElementName:="Avlbty", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objAvlbtyCollection As CashBalanceAvailability2Collection
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BankTransactionCodeStructure4), ElementName:="BkTxCd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objBkTxCd As BankTransactionCodeStructure4
		
		''' <summary>
		''' Repeating Chrgs elements, one per ChargesInformation6 item, collected the same way as
		''' Avlbty.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ChargesInformation6), ElementName:="Chrgs", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objChrgsCollection As ChargesInformation6Collection
		
		''' <summary>
		''' Repeating Intrst elements, one per TransactionInterest2 item.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionInterest2), ElementName:="Intrst", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objIntrstCollection As TransactionInterest2Collection
		
		''' <summary>
		''' A single related-parties block, not a collection, even though it may describe several
		''' parties inside TransactionParty2.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionParty2), ElementName:="RltdPties", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRltdPties As TransactionParty2
		
		''' <summary>
		''' Nests the TransactionAgents2 class defined above in this file, so the agent slots of a
		''' transaction are reached through this field.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionAgents2), ElementName:="RltdAgts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRltdAgts As TransactionAgents2
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Purpose2Choice), ElementName:="Purp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objPurp As Purpose2Choice
		
		''' <summary>
		''' Repeating RltdRmtInf elements, one per RemittanceLocation2 item. This is distinct from
		''' the single RmtInf field below.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RemittanceLocation2), ElementName:="RltdRmtInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRltdRmtInfCollection As RemittanceLocation2Collection
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RemittanceInformation5), ElementName:="RmtInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRmtInf As RemittanceInformation5
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionDates2), ElementName:="RltdDts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRltdDts As TransactionDates2
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionPrice2Choice), ElementName:="RltdPric", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRltdPric As TransactionPrice2Choice
		
		''' <summary>
		''' Repeating RltdQties elements. Each item is a TransactionQuantities1Choice, so each
		''' occurrence carries its own choice.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionQuantities1Choice), ElementName:="RltdQties", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRltdQtiesCollection As TransactionQuantities1ChoiceCollection
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(SecurityIdentification4Choice), ElementName:="FinInstrmId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objFinInstrmId As SecurityIdentification4Choice
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TaxInformation3), ElementName:="Tax", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objTax As TaxInformation3
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ReturnReasonInformation10), ElementName:="RtrInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objRtrInf As ReturnReasonInformation10
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CorporateAction1), ElementName:="CorpActn", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objCorpActn As CorporateAction1
		
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CashAccount16), ElementName:="SfkpgAcct", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objSfkpgAcct As CashAccount16
		
		''' <summary>
		''' Free-text field. As with the other strings, Nothing omits it and no length limit is
		''' checked here.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="AddtlTxInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objAddtlTxInf As String
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Refs() As TransactionReferences2
			Get
				' First of the lazy getters in this class. Each creates its part on first read,
				' which lets callers build a transaction by chained assignment without
				' constructing intermediate objects.
				If (objRefs Is Nothing) Then objRefs = New TransactionReferences2
				Return objRefs
			End Get
			Set
				objRefs = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property AmtDtls() As AmountAndCurrencyExchange3
			Get
				If (objAmtDtls Is Nothing) Then objAmtDtls = New AmountAndCurrencyExchange3
				Return objAmtDtls
			End Get
			Set
				objAmtDtls = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property AvlbtyCollection() As CashBalanceAvailability2Collection
			Get
				' Reading the collection properties creates an empty collection, which adds
				' nothing to the output. Only the single-object getters change the serialized
				' result when merely read.
				If (objAvlbtyCollection Is Nothing) Then objAvlbtyCollection = New CashBalanceAvailability2Collection
				Return objAvlbtyCollection
			End Get
			Set
				objAvlbtyCollection = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property BkTxCd() As BankTransactionCodeStructure4
			Get
				If (objBkTxCd Is Nothing) Then objBkTxCd = New BankTransactionCodeStructure4
				Return objBkTxCd
			End Get
			Set
				objBkTxCd = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property ChrgsCollection() As ChargesInformation6Collection
			Get
				If (objChrgsCollection Is Nothing) Then objChrgsCollection = New ChargesInformation6Collection
				Return objChrgsCollection
			End Get
			Set
				objChrgsCollection = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property IntrstCollection() As TransactionInterest2Collection
			Get
				If (objIntrstCollection Is Nothing) Then objIntrstCollection = New TransactionInterest2Collection
				Return objIntrstCollection
			End Get
			Set
				objIntrstCollection = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RltdPties() As TransactionParty2
			Get
				If (objRltdPties Is Nothing) Then objRltdPties = New TransactionParty2
				Return objRltdPties
			End Get
			Set
				objRltdPties = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RltdAgts() As TransactionAgents2
			Get
				' Lazy creation chains across classes: evaluating e.RltdAgts.CdtrAgt on an empty
				' transaction creates both a TransactionAgents2 and a
				' BranchAndFinancialInstitutionIdentification4, so serialization then writes an
				' RltdAgts element containing an empty CdtrAgt.
				If (objRltdAgts Is Nothing) Then objRltdAgts = New TransactionAgents2
				Return objRltdAgts
			End Get
			Set
				objRltdAgts = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Purp() As Purpose2Choice
			Get
				If (objPurp Is Nothing) Then objPurp = New Purpose2Choice
				Return objPurp
			End Get
			Set
				objPurp = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RltdRmtInfCollection() As RemittanceLocation2Collection
			Get
				' Returns the RltdRmtInf collection, creating it empty when absent. Adding items
				' here is how repeated RltdRmtInf elements are produced.
				If (objRltdRmtInfCollection Is Nothing) Then objRltdRmtInfCollection = New RemittanceLocation2Collection
				Return objRltdRmtInfCollection
			End Get
			Set
				objRltdRmtInfCollection = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RmtInf() As RemittanceInformation5
			Get
				' Same lazy pattern for the single remittance block. Reading it when the source
				' had none adds an empty RmtInf on output.
				If (objRmtInf Is Nothing) Then objRmtInf = New RemittanceInformation5
				Return objRmtInf
			End Get
			Set
				objRmtInf = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RltdDts() As TransactionDates2
			Get
				If (objRltdDts Is Nothing) Then objRltdDts = New TransactionDates2
				Return objRltdDts
			End Get
			Set
				objRltdDts = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RltdPric() As TransactionPrice2Choice
			Get
				If (objRltdPric Is Nothing) Then objRltdPric = New TransactionPrice2Choice
				Return objRltdPric
			End Get
			Set
				objRltdPric = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RltdQtiesCollection() As TransactionQuantities1ChoiceCollection
			Get
				If (objRltdQtiesCollection Is Nothing) Then objRltdQtiesCollection = New TransactionQuantities1ChoiceCollection
				Return objRltdQtiesCollection
			End Get
			Set
				objRltdQtiesCollection = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property FinInstrmId() As SecurityIdentification4Choice
			Get
				If (objFinInstrmId Is Nothing) Then objFinInstrmId = New SecurityIdentification4Choice
				Return objFinInstrmId
			End Get
			Set
				objFinInstrmId = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Tax() As TaxInformation3
			Get
				If (objTax Is Nothing) Then objTax = New TaxInformation3
				Return objTax
			End Get
			Set
				objTax = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RtrInf() As ReturnReasonInformation10
			Get
				' Creates an empty return-reason block on first read. Code that only checks
				' whether a return reason exists should test objRtrInf instead.
				If (objRtrInf Is Nothing) Then objRtrInf = New ReturnReasonInformation10
				Return objRtrInf
			End Get
			Set
				objRtrInf = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property CorpActn() As CorporateAction1
			Get
				If (objCorpActn Is Nothing) Then objCorpActn = New CorporateAction1
				Return objCorpActn
			End Get
			Set
				objCorpActn = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property SfkpgAcct() As CashAccount16
			Get
				' The safekeeping account is typed CashAccount16 and is created lazily like the
				' other parts.
				If (objSfkpgAcct Is Nothing) Then objSfkpgAcct = New CashAccount16
				Return objSfkpgAcct
			End Get
			Set
				objSfkpgAcct = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property AddtlTxInf() As String
			Get
				' No default is supplied, so a transaction without AddtlTxInf returns Nothing
				' here.
				Return objAddtlTxInf
			End Get
			Set
				objAddtlTxInf = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' One interest type given either as an enumeration code or as a proprietary string. Because
	''' the code is a value type, which cannot be Nothing, its presence in the XML is tracked by a
	''' separate Boolean flag. Nothing in this class prevents both Cd and Prtry from being set, and
	''' the serializer writes each one that is present.
	''' </summary>
	<System.Serializable(),  _
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="InterestType1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class InterestType1Choice
		''' <summary>
		''' An enumeration field can never be Nothing, so IsNullable and a null check cannot
		''' suppress it. The serializer instead consults objCdSpecified, because that name is this
		''' field's name plus "Specified".
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objCd As InterestType1Code
		
		''' <summary>
		''' When False, the serializer skips the Cd element on output, and on input it is set True
		''' only if a Cd element was read. XmlIgnore keeps the flag itself out of the XML while the
		''' serializer still honours it.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute(),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objCdSpecified As Boolean
		
		''' <summary>
		''' The proprietary alternative is a string, so its presence follows the usual rule: Nothing
		''' means no Prtry element.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"),  _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public objPrtry As String
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Cd() As InterestType1Code
			Get
				' Returns the stored value even when objCdSpecified is False. After reading XML
				' with no Cd element, this gives the enumeration's default value, so check
				' objCdSpecified to tell a real code from an absent one.
				Return objCd
			End Get
			Set
				objCd = value
				' Setting the property is what makes Cd appear in the output. Assigning objCd
				' directly leaves the flag unchanged, so the code would be silently dropped when
				' the flag is still False.
				objCdSpecified = true
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Prtry() As String
			Get
				Return objPrtry
			End Get
			Set
				' Only stores the string. It does not clear objCdSpecified, so setting Prtry after
				' Cd leaves both elements in the serialized choice.
				objPrtry = value
			End Set
		End Property
	End Class
	
End Namespace
