' Maps the ISO 20022 camt.054.001.02 schema types EntryTransaction2, InterestType1Choice,
' TaxRecord1, ContactDetails2, NumberAndSumOfTransactions1 and TaxParty1 onto classes that
' System.Xml.Serialization.XmlSerializer reads and writes. Each class keeps its data in public
' fields whose names start with two underscores. Those fields carry the element name, namespace,
' form and data type the serializer uses. The same data is also exposed through properties marked
' XmlIgnore, so it is not written twice. Getters of class-typed properties build an empty instance
' when the field is Nothing, and Enum or Decimal properties pair their field with a Boolean
' Specified field that the setter turns on, which is how the serializer decides whether a
' value-type element is written.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace camt_054_001_02

	''' <summary>
	''' Holds the details of one transaction as the EntryTransaction2 schema type. Every child
	''' element is optional in practice: each field has IsNullable set to False, so a field left as
	''' Nothing is left out of the XML rather than written as an xsi:nil element. Form Qualified
	''' with the camt.054 namespace puts every child element in that namespace, so a reader must use
	''' the same namespace to find them.
	''' </summary>
	<System.Xml.Serialization.XmlType(TypeName:="EntryTransaction2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
	System.SerializableAttribute()> _
	Public Class EntryTransaction2

		''' <summary>
		''' The Type argument tells the serializer to expect exactly TransactionReferences2 here.
		''' When the field is Nothing, the Refs element is omitted from the output.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionReferences2), ElementName:="Refs", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Refs As TransactionReferences2

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(AmountAndCurrencyExchange3), ElementName:="AmtDtls", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __AmtDtls As AmountAndCurrencyExchange3

		''' <summary>
		''' Type names the item class, not the collection, so each item is written as its own Avlbty
		''' element directly inside the transaction, with no wrapping element. An empty or Nothing
		''' collection writes no Avlbty element at all.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CashBalanceAvailability2), ElementName:="Avlbty", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __AvlbtyCollection As CashBalanceAvailability2Collection

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(BankTransactionCodeStructure4), ElementName:="BkTxCd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __BkTxCd As BankTransactionCodeStructure4

		''' <summary>
		''' Flattened like Avlbty: each ChargesInformation6 item becomes a separate Chrgs element in
		''' sequence.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ChargesInformation6), ElementName:="Chrgs", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __ChrgsCollection As ChargesInformation6Collection

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionInterest2), ElementName:="Intrst", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __IntrstCollection As TransactionInterest2Collection

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionParty2), ElementName:="RltdPties", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __RltdPties As TransactionParty2

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionAgents2), ElementName:="RltdAgts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __RltdAgts As TransactionAgents2

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Purpose2Choice), ElementName:="Purp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Purp As Purpose2Choice

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RemittanceLocation2), ElementName:="RltdRmtInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __RltdRmtInfCollection As RemittanceLocation2Collection

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(RemittanceInformation5), ElementName:="RmtInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __RmtInf As RemittanceInformation5

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionDates2), ElementName:="RltdDts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __RltdDts As TransactionDates2

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionPrice2Choice), ElementName:="RltdPric", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __RltdPric As TransactionPrice2Choice

		''' <summary>
		''' Each TransactionQuantities1Choice item in the collection is written as a separate
		''' RltdQties element, with no container element around them.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TransactionQuantities1Choice), ElementName:="RltdQties", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __RltdQtiesCollection As TransactionQuantities1ChoiceCollection

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(SecurityIdentification4Choice), ElementName:="FinInstrmId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __FinInstrmId As SecurityIdentification4Choice

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TaxInformation3), ElementName:="Tax", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Tax As TaxInformation3

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ReturnReasonInformation10), ElementName:="RtrInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __RtrInf As ReturnReasonInformation10

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CorporateAction1), ElementName:="CorpActn", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __CorpActn As CorporateAction1

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(CashAccount16), ElementName:="SfkpgAcct", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __SfkpgAcct As CashAccount16

		''' <summary>
		''' A plain text element. DataType string means the value is copied as is. Nothing omits
		''' AddtlTxInf, while any other string, including an empty one, produces the element.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="AddtlTxInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __AddtlTxInf As String

		<XmlIgnore()> _
		Public Property Refs() As TransactionReferences2
			Get
				' Reading Refs on a fresh instance stores a new, empty TransactionReferences2 in
				' __Refs. From then on the serializer writes a Refs element even if nothing was
				' filled in. To test whether Refs was received or set without creating it, check
				' __Refs Is Nothing directly.
				If __Refs Is Nothing Then __Refs = New TransactionReferences2

				Return __Refs
			End Get
			Set(ByVal value As TransactionReferences2)
				' Assigning Nothing removes the element from the output again. The next read of
				' Refs then creates a fresh empty object in its place.
				__Refs = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property AmtDtls() As AmountAndCurrencyExchange3
			Get
				If __AmtDtls Is Nothing Then __AmtDtls = New AmountAndCurrencyExchange3

				Return __AmtDtls
			End Get
			Set(ByVal value As AmountAndCurrencyExchange3)
				__AmtDtls = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property AvlbtyCollection() As CashBalanceAvailability2Collection
			Get
				' The lazily created collection starts empty and so adds no Avlbty elements.
				' Unlike the single-object properties, reading this one does not change the
				' serialized output until items are added.
				If __AvlbtyCollection Is Nothing Then __AvlbtyCollection = New CashBalanceAvailability2Collection

				Return __AvlbtyCollection
			End Get
			Set(ByVal value As CashBalanceAvailability2Collection)
				__AvlbtyCollection = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property BkTxCd() As BankTransactionCodeStructure4
			Get
				If __BkTxCd Is Nothing Then __BkTxCd = New BankTransactionCodeStructure4

				Return __BkTxCd
			End Get
			Set(ByVal value As BankTransactionCodeStructure4)
				__BkTxCd = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property ChrgsCollection() As ChargesInformation6Collection
			Get
				If __ChrgsCollection Is Nothing Then __ChrgsCollection = New ChargesInformation6Collection

				Return __ChrgsCollection
			End Get
			Set(ByVal value As ChargesInformation6Collection)
				__ChrgsCollection = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property IntrstCollection() As TransactionInterest2Collection
			Get
				If __IntrstCollection Is Nothing Then __IntrstCollection = New TransactionInterest2Collection

				Return __IntrstCollection
			End Get
			Set(ByVal value As TransactionInterest2Collection)
				__IntrstCollection = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RltdPties() As TransactionParty2
			Get
				' Same lazy creation as Refs. Just reading RltdPties to inspect it is enough to
				' make an empty RltdPties element appear when the transaction is serialized.
				If __RltdPties Is Nothing Then __RltdPties = New TransactionParty2

				Return __RltdPties
			End Get
			Set(ByVal value As TransactionParty2)
				__RltdPties = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RltdAgts() As TransactionAgents2
			Get
				If __RltdAgts Is Nothing Then __RltdAgts = New TransactionAgents2

				Return __RltdAgts
			End Get
			Set(ByVal value As TransactionAgents2)
				__RltdAgts = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Purp() As Purpose2Choice
			Get
				If __Purp Is Nothing Then __Purp = New Purpose2Choice

				Return __Purp
			End Get
			Set(ByVal value As Purpose2Choice)
				__Purp = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RltdRmtInfCollection() As RemittanceLocation2Collection
			Get
				' The collection is created on first read, so callers can add items straight away
				' through RltdRmtInfCollection without checking for Nothing first.
				If __RltdRmtInfCollection Is Nothing Then __RltdRmtInfCollection = New RemittanceLocation2Collection

				Return __RltdRmtInfCollection
			End Get
			Set(ByVal value As RemittanceLocation2Collection)
				__RltdRmtInfCollection = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RmtInf() As RemittanceInformation5
			Get
				If __RmtInf Is Nothing Then __RmtInf = New RemittanceInformation5

				Return __RmtInf
			End Get
			Set(ByVal value As RemittanceInformation5)
				__RmtInf = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RltdDts() As TransactionDates2
			Get
				If __RltdDts Is Nothing Then __RltdDts = New TransactionDates2

				Return __RltdDts
			End Get
			Set(ByVal value As TransactionDates2)
				__RltdDts = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RltdPric() As TransactionPrice2Choice
			Get
				' Reading this property creates an empty TransactionPrice2Choice. With no
				' alternative filled in, that object still serializes as an empty RltdPric
				' element.
				If __RltdPric Is Nothing Then __RltdPric = New TransactionPrice2Choice

				Return __RltdPric
			End Get
			Set(ByVal value As TransactionPrice2Choice)
				__RltdPric = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RltdQtiesCollection() As TransactionQuantities1ChoiceCollection
			Get
				If __RltdQtiesCollection Is Nothing Then __RltdQtiesCollection = New TransactionQuantities1ChoiceCollection

				Return __RltdQtiesCollection
			End Get
			Set(ByVal value As TransactionQuantities1ChoiceCollection)
				__RltdQtiesCollection = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property FinInstrmId() As SecurityIdentification4Choice
			Get
				If __FinInstrmId Is Nothing Then __FinInstrmId = New SecurityIdentification4Choice

				Return __FinInstrmId
			End Get
			Set(ByVal value As SecurityIdentification4Choice)
				__FinInstrmId = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Tax() As TaxInformation3
			Get
				If __Tax Is Nothing Then __Tax = New TaxInformation3

				Return __Tax
			End Get
			Set(ByVal value As TaxInformation3)
				__Tax = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RtrInf() As ReturnReasonInformation10
			Get
				If __RtrInf Is Nothing Then __RtrInf = New ReturnReasonInformation10

				Return __RtrInf
			End Get
			Set(ByVal value As ReturnReasonInformation10)
				__RtrInf = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property CorpActn() As CorporateAction1
			Get
				' Reading CorpActn, like every class-typed getter in EntryTransaction2, fills the
				' field. Code that only needs to know whether a corporate action is present should
				' test __CorpActn Is Nothing instead.
				If __CorpActn Is Nothing Then __CorpActn = New CorporateAction1

				Return __CorpActn
			End Get
			Set(ByVal value As CorporateAction1)
				__CorpActn = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property SfkpgAcct() As CashAccount16
			Get
				If __SfkpgAcct Is Nothing Then __SfkpgAcct = New CashAccount16

				Return __SfkpgAcct
			End Get
			Set(ByVal value As CashAccount16)
				__SfkpgAcct = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property AddtlTxInf() As String
			Get
				' Unlike the class-typed properties above, this getter never creates a value. It
				' returns Nothing until a value is set, and Nothing is not written.
				Return __AddtlTxInf
			End Get
			Set(ByVal value As String)
				__AddtlTxInf = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Holds both alternatives of the interest-type choice: a coded value in Cd and free text in
	''' Prtry. The class itself does not keep them exclusive. The XML carries whichever are present:
	''' Cd only when __CdSpecified is True, and Prtry only when it is not Nothing.
	''' </summary>
	<System.Xml.Serialization.XmlType(TypeName:="InterestType1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
	System.SerializableAttribute()> _
	Public Class InterestType1Choice

		''' <summary>
		''' Written as the text form of the InterestType1Code value. Being a value type, it can
		''' never be Nothing, so its presence in the output is controlled by __CdSpecified instead
		''' of by the field itself.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Cd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Cd As InterestType1Code

		''' <summary>
		''' XmlSerializer treats a public member named after another member plus Specified as that
		''' member's presence flag. When the flag is False, __Cd is skipped on output. When an
		''' incoming document contains Cd, the serializer sets the flag to True. XmlIgnore keeps the
		''' flag itself out of the XML.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute(), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __CdSpecified As Boolean

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Prtry", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Prtry As String

		<XmlIgnore()> _
		Public Property Cd() As InterestType1Code
			Get
				Return __Cd
			End Get
			Set(ByVal value As InterestType1Code)
				' Setting Cd through the property also marks it present, so even assigning the
				' enum's default value produces a Cd element. Writing __Cd directly does not touch
				' the flag, and the value is then left out unless __CdSpecified is set as well.
				__Cd = value
				__CdSpecified = True
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Prtry() As String
			Get
				Return __Prtry
			End Get
			Set(ByVal value As String)
				' Setting Prtry does not clear Cd or __CdSpecified. To switch from the coded
				' alternative to the proprietary one and keep only one in the output, also set
				' __CdSpecified to False.
				__Prtry = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Represents one tax record. Its text elements are stored as strings with no parsing here. Prd
	''' and TaxAmt are nested objects that are created on first read, in the same way as the
	''' class-typed properties of EntryTransaction2.
	''' </summary>
	<System.Xml.Serialization.XmlType(TypeName:="TaxRecord1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
	System.SerializableAttribute()> _
	Public Class TaxRecord1

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Tp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Tp As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Ctgy", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Ctgy As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="CtgyDtls", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __CtgyDtls As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="DbtrSts", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __DbtrSts As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="CertId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __CertId As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="FrmsCd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __FrmsCd As String

		''' <summary>
		''' Omitted when Nothing. The Prd property below fills this field as soon as it is read.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TaxPeriod1), ElementName:="Prd", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Prd As TaxPeriod1

		<System.Xml.Serialization.XmlElementAttribute(Type:=GetType(TaxAmount1), ElementName:="TaxAmt", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __TaxAmt As TaxAmount1

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="AddtlInf", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __AddtlInf As String

		<XmlIgnore()> _
		Public Property Tp() As String
			Get
				Return __Tp
			End Get
			Set(ByVal value As String)
				__Tp = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Ctgy() As String
			Get
				Return __Ctgy
			End Get
			Set(ByVal value As String)
				__Ctgy = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property CtgyDtls() As String
			Get
				Return __CtgyDtls
			End Get
			Set(ByVal value As String)
				__CtgyDtls = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property DbtrSts() As String
			Get
				Return __DbtrSts
			End Get
			Set(ByVal value As String)
				__DbtrSts = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property CertId() As String
			Get
				Return __CertId
			End Get
			Set(ByVal value As String)
				__CertId = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property FrmsCd() As String
			Get
				Return __FrmsCd
			End Get
			Set(ByVal value As String)
				__FrmsCd = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Prd() As TaxPeriod1
			Get
				' As in EntryTransaction2, reading Prd stores an empty TaxPeriod1. That object is
				' then serialized as an empty Prd element, even if none of its members are set.
				If __Prd Is Nothing Then __Prd = New TaxPeriod1

				Return __Prd
			End Get
			Set(ByVal value As TaxPeriod1)
				__Prd = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property TaxAmt() As TaxAmount1
			Get
				' Reading TaxAmt creates the nested TaxAmount1 on demand, so a caller can assign
				' its members directly. This also makes the TaxAmt element appear in the output.
				If __TaxAmt Is Nothing Then __TaxAmt = New TaxAmount1

				Return __TaxAmt
			End Get
			Set(ByVal value As TaxAmount1)
				__TaxAmt = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property AddtlInf() As String
			Get
				' A plain pass-through: no lazy creation and no Specified flag, so AddtlInf
				' appears exactly when this string is not Nothing.
				Return __AddtlInf
			End Get
			Set(ByVal value As String)
				__AddtlInf = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Contact details for a party. NmPrfx is the only value-type member and the only one using the
	''' Specified pattern. Every string element is left out while it is Nothing.
	''' </summary>
	<System.Xml.Serialization.XmlType(TypeName:="ContactDetails2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
	System.SerializableAttribute()> _
	Public Class ContactDetails2

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="NmPrfx", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __NmPrfx As NamePrefix1Code

		''' <summary>
		''' Starts False, so a newly created ContactDetails2 writes no NmPrfx element until the
		''' NmPrfx property is assigned or the serializer reads one in.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute(), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __NmPrfxSpecified As Boolean

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Nm", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Nm As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="PhneNb", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __PhneNb As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="MobNb", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __MobNb As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="FaxNb", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __FaxNb As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="EmailAdr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __EmailAdr As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Othr", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Othr As String

		<XmlIgnore()> _
		Public Property NmPrfx() As NamePrefix1Code
			Get
				Return __NmPrfx
			End Get
			Set(ByVal value As NamePrefix1Code)
				__NmPrfx = value
				' Without this line, a prefix assigned through the property would never be
				' serialized, because a False flag suppresses __NmPrfx whatever its value.
				__NmPrfxSpecified = True
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Nm() As String
			Get
				Return __Nm
			End Get
			Set(ByVal value As String)
				__Nm = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property PhneNb() As String
			Get
				Return __PhneNb
			End Get
			Set(ByVal value As String)
				__PhneNb = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property MobNb() As String
			Get
				Return __MobNb
			End Get
			Set(ByVal value As String)
				__MobNb = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property FaxNb() As String
			Get
				Return __FaxNb
			End Get
			Set(ByVal value As String)
				__FaxNb = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property EmailAdr() As String
			Get
				Return __EmailAdr
			End Get
			Set(ByVal value As String)
				__EmailAdr = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Othr() As String
			Get
				Return __Othr
			End Get
			Set(ByVal value As String)
				__Othr = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Pairs a count of entries with their total amount. The count is held as text, while the total
	''' is a Decimal whose presence is governed by __SumSpecified.
	''' </summary>
	<System.Xml.Serialization.XmlType(TypeName:="NumberAndSumOfTransactions1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
	System.SerializableAttribute()> _
	Public Class NumberAndSumOfTransactions1

		''' <summary>
		''' Stored as a string, so the serializer copies the text unchanged. Any numeric meaning
		''' must be parsed by the caller, and nothing in this class ties this count to Sum.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="NbOfNtries", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __NbOfNtries As String

		''' <summary>
		''' DataType decimal makes the serializer write the value in xsd:decimal form, independent
		''' of the current culture. For example, a value of 1234.5 is written as 1234.5, never with
		''' a comma as the decimal separator.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="Sum", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __Sum As Decimal

		''' <summary>
		''' Worked case: a new instance with only NbOfNtries set to "3" serializes NbOfNtries alone.
		''' After Sum = 0D, this flag is True and a Sum element holding 0 is written as well,
		''' because the flag, not the value, decides whether Sum is present.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute(), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __SumSpecified As Boolean

		<XmlIgnore()> _
		Public Property NbOfNtries() As String
			Get
				Return __NbOfNtries
			End Get
			Set(ByVal value As String)
				__NbOfNtries = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Sum() As Decimal
			Get
				Return __Sum
			End Get
			Set(ByVal value As Decimal)
				__Sum = value
				' Nothing here ever clears the flag. To drop Sum from the output again, a caller
				' must set __SumSpecified back to False.
				__SumSpecified = True
			End Set
		End Property

	End Class

	''' <summary>
	''' Three optional text identifiers for a tax party. None of them has lazy creation or a
	''' Specified flag, so each element appears exactly when its field is not Nothing.
	''' </summary>
	<System.Xml.Serialization.XmlType(TypeName:="TaxParty1", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
	System.SerializableAttribute()> _
	Public Class TaxParty1

		''' <summary>
		''' Copied as plain text. No format or length rule for the identifier is enforced in this
		''' class, so any such check must happen before assignment.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(ElementName:="TaxId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __TaxId As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="RegnId", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __RegnId As String

		<System.Xml.Serialization.XmlElementAttribute(ElementName:="TaxTp", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
		System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
		Public __TaxTp As String

		<XmlIgnore()> _
		Public Property TaxId() As String
			Get
				Return __TaxId
			End Get
			Set(ByVal value As String)
				__TaxId = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property RegnId() As String
			Get
				Return __RegnId
			End Get
			Set(ByVal value As String)
				__RegnId = value
			End Set
		End Property

		<XmlIgnore()> _
		Public Property TaxTp() As String
			Get
				Return __TaxTp
			End Get
			Set(ByVal value As String)
				__TaxTp = value
			End Set
		End Property

	End Class

End Namespace
