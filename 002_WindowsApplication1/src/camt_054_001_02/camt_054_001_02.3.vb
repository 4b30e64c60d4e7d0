' Maps part of an ISO 20022 camt.054.001.02 notification onto classes that
' System.Xml.Serialization.XmlSerializer reads and writes. AccountNotification2 carries one
' notification's identifiers, account data, interest records, totals and entries, and
' TransactionDates2 carries the dates tied to a transaction. In both classes the serializer works
' only on the public double-underscore fields, which are tagged with the XML element names. The
' same-named properties are XmlIgnore wrappers: their setters raise the Specified flags that
' decide whether value-type elements are written, and their getters create object members on first
' read. The ArrayList-derived collections at the end add typed Add, Insert, Remove and Item
' members, and a collection field tagged XmlElement is written as one repeated element per item.
Imports WindowsApplication1.camt_054_001_02

Namespace camt_054_001_02

    ''' <summary>
    ''' XmlType binds this class to the AccountNotification2 complex type in the camt.054.001.02
    ''' namespace, and Qualified forms on the fields make every child element carry that namespace.
    ''' EditorBrowsable Advanced on the class and its fields lets IntelliSense hide them when
    ''' advanced members are hidden, steering callers toward the properties.
    ''' </summary>
    <System.Serializable(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountNotification2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
    Public Class AccountNotification2
        '--------------------------------------------------------------------------------------	
        ' Class member(s)	
        '--------------------------------------------------------------------------------------	

        <System.Xml.Serialization.XmlElementAttribute("Id", _
        DataType:="string", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Id As String

        ''' <summary>
        ''' A Decimal cannot be Nothing, so its presence in the XML is decided by the paired flag
        ''' below and not by its value; the default 0 is never written unless the flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ElctrncSeqNb", _
        DataType:="decimal", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __ElctrncSeqNb As Decimal

        ''' <summary>
        ''' XmlSerializer pairs a member named X with a Boolean named X plus Specified: when the
        ''' flag is False the element is left out on write, and reading sets it True when the
        ''' element is present. XmlIgnore keeps the flag itself out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __ElctrncSeqNbSpecified As Boolean

        ''' <summary>
        ''' Same optional pattern as the electronic sequence number: written only while the flag
        ''' below is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("LglSeqNb", _
        DataType:="decimal", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __LglSeqNb As Decimal

        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __LglSeqNbSpecified As Boolean

        ''' <summary>
        ''' Initialised to DateTime.Now at construction, so reading an unset value returns the
        ''' moment the object was built rather than DateTime.MinValue; it is still not written until
        ''' the flag below is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CreDtTm", _
        DataType:="dateTime", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CreDtTm As DateTime = DateTime.Now

        ''' <summary>
        ''' Raised by both the CreDtTm and CreDtTmUtc setters.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CreDtTmSpecified As Boolean

        ''' <summary>
        ''' Reference members need no flag: a non-null value is written as an element and Nothing is
        ''' left out, because IsNullable False suppresses an xsi:nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("FrToDt", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Type:=GetType(DateTimePeriodDetails), _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __FrToDt As DateTimePeriodDetails

        ''' <summary>
        ''' An enum field defaults to its zero member, so the flag below is what separates an unset
        ''' value from a chosen one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CpyDplctInd", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CpyDplctInd As CopyDuplicate1Code

        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __CpyDplctIndSpecified As Boolean

        ''' <summary>
        ''' Written whenever non-null, like the other object members; the lazy getter of RptgSrc
        ''' makes it non-null on first read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RptgSrc", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Type:=GetType(ReportingSource1Choice), _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __RptgSrc As ReportingSource1Choice

        ''' <summary>
        ''' Same presence rule as the other reference members: Nothing omits the Acct element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Acct", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Type:=GetType(CashAccount20), _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Acct As CashAccount20

        <System.Xml.Serialization.XmlElementAttribute("RltdAcct", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Type:=GetType(CashAccount16), _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __RltdAcct As CashAccount16

        ''' <summary>
        ''' XmlElement on a collection field writes each item as its own Intrst element directly
        ''' inside this element, with no wrapper element, and Type tells the serializer to treat
        ''' items as AccountInterest2.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Intrst", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Type:=GetType(AccountInterest2), _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __IntrstCollection As AccountInterest2Collection

        <System.Xml.Serialization.XmlElementAttribute("TxsSummry", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Type:=GetType(TotalTransactions2), _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TxsSummry As TotalTransactions2

        ''' <summary>
        ''' Each ReportEntry2 in the collection becomes a separate Ntry element, in list order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Ntry", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Type:=GetType(ReportEntry2), _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __NtryCollection As ReportEntry2Collection

        ''' <summary>
        ''' Plain string with no flag: Nothing leaves the element out, while an empty string is
        ''' written as an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AddtlNtfctnInf", _
        DataType:="string", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AddtlNtfctnInf As String

        ''' <summary>
        ''' Every property is XmlIgnore because the fields are public too; without it the serializer
        ''' would also map the properties.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Id() As String
            Get
                Return __Id
            End Get
            Set(ByVal Value As String)
                __Id = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property ElctrncSeqNb() As Decimal
            Get
                Return __ElctrncSeqNb
            End Get
            Set(ByVal Value As Decimal)
                ' The value is stored before the flag is raised; setting 0 afterwards still writes
                ' 0, since only assigning False to the field clears the flag.
                __ElctrncSeqNb = Value
                __ElctrncSeqNbSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property LglSeqNb() As Decimal
            Get
                Return __LglSeqNb
            End Get
            Set(ByVal Value As Decimal)
                __LglSeqNb = Value
                __LglSeqNbSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CreDtTm() As DateTime
            Get
                Return __CreDtTm
            End Get
            Set(ByVal Value As DateTime)
                ' Stores the value as given, whatever its Kind; the Utc property below reads and
                ' writes the same field.
                __CreDtTm = Value
                __CreDtTmSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' UTC view of the same field as CreDtTm, so both properties share one stored value and one
        ''' flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CreDtTmUtc() As DateTime
            Get
                ' ToUniversalTime treats a Local or Unspecified value as local time: on a machine
                ' at UTC+2, a stored 12:00 reads back here as 10:00.
                Return __CreDtTm.ToUniversalTime()
            End Get
            Set(ByVal Value As DateTime)
                ' ToLocalTime converts a Utc or Unspecified value from UTC and leaves a Local
                ' value unchanged: at UTC+2, assigning 10:00 stores 12:00, and CreDtTm then reads
                ' 12:00.
                __CreDtTm = Value.ToLocalTime()
                __CreDtTmSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property FrToDt() As DateTimePeriodDetails
            Get
                ' Creating the object on first read lets callers write FrToDt.Something without a
                ' null check, but it also makes the field non-null, so after any read the
                ' serializer writes an FrToDt element even if nothing in it was set.
                If __FrToDt Is Nothing Then
                    __FrToDt = New DateTimePeriodDetails()
                End If
                Return __FrToDt
            End Get
            Set(ByVal Value As DateTimePeriodDetails)
                ' Assigning Nothing removes the element from the output until the next read of the
                ' getter creates a new instance.
                __FrToDt = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property CpyDplctInd() As CopyDuplicate1Code
            Get
                Return __CpyDplctInd
            End Get
            Set(ByVal Value As CopyDuplicate1Code)
                __CpyDplctInd = Value
                ' Same set-then-flag order as the numeric properties; there is no way to clear the
                ' flag through the property.
                __CpyDplctIndSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property RptgSrc() As ReportingSource1Choice
            Get
                ' Same lazy creation as FrToDt: a read alone is enough to make RptgSrc appear in
                ' the output.
                If __RptgSrc Is Nothing Then
                    __RptgSrc = New ReportingSource1Choice()
                End If
                Return __RptgSrc
            End Get
            Set(ByVal Value As ReportingSource1Choice)
                __RptgSrc = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property Acct() As CashAccount20
            Get
                ' Lazy creation of the account object; the first read makes the Acct element
                ' non-null and so written.
                If __Acct Is Nothing Then
                    __Acct = New CashAccount20()
                End If
                Return __Acct
            End Get
            Set(ByVal Value As CashAccount20)
                __Acct = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property RltdAcct() As CashAccount16
            Get
                ' Same lazy pattern; reading RltdAcct to test it adds a RltdAcct element to the
                ' output.
                If __RltdAcct Is Nothing Then
                    __RltdAcct = New CashAccount16()
                End If
                Return __RltdAcct
            End Get
            Set(ByVal Value As CashAccount16)
                __RltdAcct = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property IntrstCollection() As AccountInterest2Collection
            Get
                ' Callers can append with IntrstCollection.Add(...) without first assigning a
                ' collection, since the getter supplies an empty one.
                If __IntrstCollection Is Nothing Then
                    __IntrstCollection = New AccountInterest2Collection()
                End If
                Return __IntrstCollection
            End Get
            Set(ByVal Value As AccountInterest2Collection)
                __IntrstCollection = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TxsSummry() As TotalTransactions2
            Get
                ' Lazy creation as for the other object members; a read makes the TxsSummry
                ' element non-null and so written.
                If __TxsSummry Is Nothing Then
                    __TxsSummry = New TotalTransactions2()
                End If
                Return __TxsSummry
            End Get
            Set(ByVal Value As TotalTransactions2)
                __TxsSummry = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property NtryCollection() As ReportEntry2Collection
            Get
                ' Entries are usually built through NtryCollection.Add(), which relies on this
                ' getter having created the list.
                If __NtryCollection Is Nothing Then
                    __NtryCollection = New ReportEntry2Collection()
                End If
                Return __NtryCollection
            End Get
            Set(ByVal Value As ReportEntry2Collection)
                __NtryCollection = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property AddtlNtfctnInf() As String
            Get
                ' Pass-through with no flag; presence depends only on whether the field is
                ' Nothing.
                Return __AddtlNtfctnInf
            End Get
            Set(ByVal Value As String)
                __AddtlNtfctnInf = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Binds the TransactionDates2 complex type. Each date has its own Specified flag and a Utc
    ''' variant property, and each DateTime field starts at DateTime.Now.
    ''' </summary>
    <System.Serializable(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransactionDates2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
    Public Class TransactionDates2
        '--------------------------------------------------------------------------------------	
        ' Class member(s)	
        '--------------------------------------------------------------------------------------	

        <System.Xml.Serialization.XmlElementAttribute("AccptncDtTm", _
        DataType:="dateTime", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AccptncDtTm As DateTime = DateTime.Now

        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __AccptncDtTmSpecified As Boolean

        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar date, so any time of day
        ''' stored here is dropped on write and reads back as midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TradActvtyCtrctlSttlmDt", _
        DataType:="date", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TradActvtyCtrctlSttlmDt As DateTime = DateTime.Now

        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TradActvtyCtrctlSttlmDtSpecified As Boolean

        ''' <summary>
        ''' Date-only element, so the time part of __TradDt is lost on write.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TradDt", _
        DataType:="date", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TradDt As DateTime = DateTime.Now

        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TradDtSpecified As Boolean

        ''' <summary>
        ''' Date-only, like the other settlement and trade dates; optional through the flag below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("IntrBkSttlmDt", _
        DataType:="date", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __IntrBkSttlmDt As DateTime = DateTime.Now

        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __IntrBkSttlmDtSpecified As Boolean

        ''' <summary>
        ''' Date-only start date, written only once the flag below is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StartDt", _
        DataType:="date", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __StartDt As DateTime = DateTime.Now

        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __StartDtSpecified As Boolean

        ''' <summary>
        ''' Date-only end date; nothing here keeps it after the start date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("EndDt", _
        DataType:="date", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __EndDt As DateTime = DateTime.Now

        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __EndDtSpecified As Boolean

        ''' <summary>
        ''' DataType "dateTime" keeps the time of day, unlike the date-only fields above.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TxDtTm", _
        DataType:="dateTime", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TxDtTm As DateTime = DateTime.Now

        <System.Xml.Serialization.XmlIgnore(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __TxDtTmSpecified As Boolean

        ''' <summary>
        ''' Written as one Prtry element per ProprietaryDate2 item, with no wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Prtry", _
        Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02", _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Type:=GetType(ProprietaryDate2), _
        IsNullable:=False), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __PrtryCollection As ProprietaryDate2Collection

        ''' <summary>
        ''' Each date in this class pairs a local property with a Utc property over one field, and
        ''' both setters raise the same flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property AccptncDtTm() As DateTime
            Get
                Return __AccptncDtTm
            End Get
            Set(ByVal Value As DateTime)
                __AccptncDtTm = Value
                __AccptncDtTmSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Same conversions as CreDtTmUtc: at UTC+2 a stored 12:00 reads as 10:00, and assigning a
        ''' Utc 10:00 stores 12:00.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property AccptncDtTmUtc() As DateTime
            Get
                Return __AccptncDtTm.ToUniversalTime()
            End Get
            Set(ByVal Value As DateTime)
                __AccptncDtTm = Value.ToLocalTime()
                __AccptncDtTmSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TradActvtyCtrctlSttlmDt() As DateTime
            Get
                Return __TradActvtyCtrctlSttlmDt
            End Get
            Set(ByVal Value As DateTime)
                __TradActvtyCtrctlSttlmDt = Value
                __TradActvtyCtrctlSttlmDtSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' For a date-only element the conversion can change the day: at UTC+2, assigning a Utc
        ''' value of 22:30 stores 00:30 on the next day, so the written date depends on the
        ''' machine's time zone.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TradActvtyCtrctlSttlmDtUtc() As DateTime
            Get
                Return __TradActvtyCtrctlSttlmDt.ToUniversalTime()
            End Get
            Set(ByVal Value As DateTime)
                ' A Local-Kind value is stored unchanged here; only Utc and Unspecified values are
                ' shifted.
                __TradActvtyCtrctlSttlmDt = Value.ToLocalTime()
                __TradActvtyCtrctlSttlmDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TradDt() As DateTime
            Get
                Return __TradDt
            End Get
            Set(ByVal Value As DateTime)
                __TradDt = Value
                __TradDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TradDtUtc() As DateTime
            Get
                ' Reading a date-only value through this property can land on the previous day: a
                ' stored local midnight at UTC+2 reads as 22:00 the day before.
                Return __TradDt.ToUniversalTime()
            End Get
            Set(ByVal Value As DateTime)
                ' Raises the same flag as TradDt, so either property marks the trade date for
                ' writing.
                __TradDt = Value.ToLocalTime()
                __TradDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property IntrBkSttlmDt() As DateTime
            Get
                Return __IntrBkSttlmDt
            End Get
            Set(ByVal Value As DateTime)
                __IntrBkSttlmDt = Value
                __IntrBkSttlmDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property IntrBkSttlmDtUtc() As DateTime
            Get
                ' UTC view of the interbank settlement date, with the same day-shift risk as the
                ' other date-only fields.
                Return __IntrBkSttlmDt.ToUniversalTime()
            End Get
            Set(ByVal Value As DateTime)
                ' Converts to local before storing; the element then holds the local calendar
                ' date.
                __IntrBkSttlmDt = Value.ToLocalTime()
                __IntrBkSttlmDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property StartDt() As DateTime
            Get
                Return __StartDt
            End Get
            Set(ByVal Value As DateTime)
                __StartDt = Value
                __StartDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property StartDtUtc() As DateTime
            Get
                ' UTC view of the start date over the same field as StartDt.
                Return __StartDt.ToUniversalTime()
            End Get
            Set(ByVal Value As DateTime)
                ' The flag is raised here too, so setting through either property is enough.
                __StartDt = Value.ToLocalTime()
                __StartDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property EndDt() As DateTime
            Get
                Return __EndDt
            End Get
            Set(ByVal Value As DateTime)
                __EndDt = Value
                __EndDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property EndDtUtc() As DateTime
            Get
                ' UTC view of the end date; the conversion is done on each read and not stored.
                Return __EndDt.ToUniversalTime()
            End Get
            Set(ByVal Value As DateTime)
                ' Stores the local equivalent; the time part is dropped when the element is
                ' written.
                __EndDt = Value.ToLocalTime()
                __EndDtSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TxDtTm() As DateTime
            Get
                Return __TxDtTm
            End Get
            Set(ByVal Value As DateTime)
                __TxDtTm = Value
                __TxDtTmSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property TxDtTmUtc() As DateTime
            Get
                ' Here the time survives serialization, so the stored local time is written with
                ' its offset.
                Return __TxDtTm.ToUniversalTime()
            End Get
            Set(ByVal Value As DateTime)
                ' Same Utc-to-local conversion as the other Utc setters.
                __TxDtTm = Value.ToLocalTime()
                __TxDtTmSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnore()> _
        Public Property PrtryCollection() As ProprietaryDate2Collection
            Get
                ' Lazy creation lets callers add proprietary dates through PrtryCollection.Add()
                ' directly.
                If __PrtryCollection Is Nothing Then
                    __PrtryCollection = New ProprietaryDate2Collection()
                End If
                Return __PrtryCollection
            End Get
            Set(ByVal Value As ProprietaryDate2Collection)
                __PrtryCollection = Value
            End Set
        End Property

    End Class
End Namespace

''' <summary>
''' Typed list over ArrayList for StructuredRemittanceInformation7 items. Overloads leaves the base
''' Object-typed Add, Insert and Remove callable, so the typed members help callers but do not stop
''' other objects from being stored.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class StructuredRemittanceInformation7Collection : Inherits System.Collections.ArrayList

    ''' <summary>
    ''' Returns the same instance it was given, so a caller can add an object and keep configuring
    ''' it in one expression.
    ''' </summary>
    Public Overloads Function Add(ByVal obj As StructuredRemittanceInformation7) As StructuredRemittanceInformation7
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Builds a default instance, appends it at the end and returns it so the caller can fill it in
    ''' place.
    ''' </summary>
    Public Overloads Function Add() As StructuredRemittanceInformation7
        Return Add(New StructuredRemittanceInformation7())
    End Function

    ''' <summary>
    ''' The index must be between 0 and Count inclusive; ArrayList throws
    ''' ArgumentOutOfRangeException otherwise, and later items shift up by one.
    ''' </summary>
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As StructuredRemittanceInformation7)
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' ArrayList removes only the first element equal to obj and does nothing when none matches.
    ''' </summary>
    Public Overloads Sub Remove(ByVal obj As StructuredRemittanceInformation7)
        MyBase.Remove(obj)
    End Sub

    ''' <summary>
    ''' Shadows hides the Object-typed indexer only when the list is used through this class; the
    ''' CType in the getter throws InvalidCastException if the slot holds an object of another type.
    ''' </summary>
    Default Public Shadows Property Item(ByVal index As Integer) As StructuredRemittanceInformation7
        Get
            Return CType(MyBase.Item(index), StructuredRemittanceInformation7)
        End Get
        Set(ByVal value As StructuredRemittanceInformation7)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Same typed ArrayList wrapper pattern, for DocumentAdjustment1 items.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class DocumentAdjustment1Collection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As DocumentAdjustment1) As DocumentAdjustment1
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Appends a new default DocumentAdjustment1 and returns it for filling.
    ''' </summary>
    Public Overloads Function Add() As DocumentAdjustment1
        Return Add(New DocumentAdjustment1())
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As DocumentAdjustment1)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As DocumentAdjustment1)
        MyBase.Remove(obj)
    End Sub

    ''' <summary>
    ''' Index must be from 0 to Count - 1; the getter casts the stored Object back to
    ''' DocumentAdjustment1.
    ''' </summary>
    Default Public Shadows Property Item(ByVal index As Integer) As DocumentAdjustment1
        Get
            Return CType(MyBase.Item(index), DocumentAdjustment1)
        End Get
        Set(ByVal value As DocumentAdjustment1)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Typed ArrayList wrapper for OriginalPaymentInformation1 items.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class OriginalPaymentInformation1Collection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As OriginalPaymentInformation1) As OriginalPaymentInformation1
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Appends a default OriginalPaymentInformation1 and returns that same instance.
    ''' </summary>
    Public Overloads Function Add() As OriginalPaymentInformation1
        Return Add(New OriginalPaymentInformation1())
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As OriginalPaymentInformation1)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As OriginalPaymentInformation1)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As OriginalPaymentInformation1
        Get
            Return CType(MyBase.Item(index), OriginalPaymentInformation1)
        End Get
        Set(ByVal value As OriginalPaymentInformation1)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Typed ArrayList wrapper for GenericPersonIdentification1 items.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class GenericPersonIdentification1Collection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As GenericPersonIdentification1) As GenericPersonIdentification1
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Appends a default GenericPersonIdentification1 and returns it for filling.
    ''' </summary>
    Public Overloads Function Add() As GenericPersonIdentification1
        Return Add(New GenericPersonIdentification1())
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As GenericPersonIdentification1)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As GenericPersonIdentification1)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As GenericPersonIdentification1
        Get
            Return CType(MyBase.Item(index), GenericPersonIdentification1)
        End Get
        Set(ByVal value As GenericPersonIdentification1)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Typed ArrayList wrapper for ChargesInformation5 items.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ChargesInformation5Collection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As ChargesInformation5) As ChargesInformation5
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Appends a default ChargesInformation5 and returns it so its fields can be set in place.
    ''' </summary>
    Public Overloads Function Add() As ChargesInformation5
        Return Add(New ChargesInformation5())
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ChargesInformation5)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As ChargesInformation5)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As ChargesInformation5
        Get
            Return CType(MyBase.Item(index), ChargesInformation5)
        End Get
        Set(ByVal value As ChargesInformation5)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' String list wrapper; it has no parameterless Add because String has no parameterless
''' constructor.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AdrLineCollection : Inherits System.Collections.ArrayList

    ''' <summary>
    ''' Nothing can be added as an element; the serializer leaves out a null item in an XmlElement
    ''' list.
    ''' </summary>
    Public Overloads Function Add(ByVal obj As String) As String
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' Strings compare by value, so this removes the first element whose text matches, even if it
    ''' is a different String instance.
    ''' </summary>
    Public Overloads Sub Remove(ByVal obj As String)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As String
        Get
            ' CType returns Nothing for a stored Nothing and throws InvalidCastException for a
            ' non-string element added through the base Add.
            Return CType(MyBase.Item(index), String)
        End Get
        Set(ByVal value As String)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Typed ArrayList wrapper for ReferredDocumentInformation3 items.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class ReferredDocumentInformation3Collection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As ReferredDocumentInformation3) As ReferredDocumentInformation3
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Appends a default ReferredDocumentInformation3 and returns it.
    ''' </summary>
    Public Overloads Function Add() As ReferredDocumentInformation3
        Return Add(New ReferredDocumentInformation3())
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ReferredDocumentInformation3)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As ReferredDocumentInformation3)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As ReferredDocumentInformation3
        Get
            Return CType(MyBase.Item(index), ReferredDocumentInformation3)
        End Get
        Set(ByVal value As ReferredDocumentInformation3)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' String list with the same members and rules as AdrLineCollection.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class UstrdCollection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As String) As String
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' Removes the first element with equal text; nothing happens when there is no match.
    ''' </summary>
    Public Overloads Sub Remove(ByVal obj As String)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As String
        Get
            Return CType(MyBase.Item(index), String)
        End Get
        Set(ByVal value As String)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Typed ArrayList wrapper for StatusReasonInformation8 items.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class StatusReasonInformation8Collection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As StatusReasonInformation8) As StatusReasonInformation8
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Appends a default StatusReasonInformation8 and returns it for filling.
    ''' </summary>
    Public Overloads Function Add() As StatusReasonInformation8
        Return Add(New StatusReasonInformation8())
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As StatusReasonInformation8)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As StatusReasonInformation8)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As StatusReasonInformation8
        Get
            Return CType(MyBase.Item(index), StatusReasonInformation8)
        End Get
        Set(ByVal value As StatusReasonInformation8)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' String list wrapper with no parameterless Add, as with the other string collections.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AddtlInfCollection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As String) As String
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Insert at Count appends; a larger or negative index throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As String)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As String
        Get
            Return CType(MyBase.Item(index), String)
        End Get
        Set(ByVal value As String)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Typed ArrayList wrapper for NumberOfTransactionsPerStatus3 items.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class NumberOfTransactionsPerStatus3Collection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As NumberOfTransactionsPerStatus3) As NumberOfTransactionsPerStatus3
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Appends a default NumberOfTransactionsPerStatus3 and returns it.
    ''' </summary>
    Public Overloads Function Add() As NumberOfTransactionsPerStatus3
        Return Add(New NumberOfTransactionsPerStatus3())
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As NumberOfTransactionsPerStatus3)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As NumberOfTransactionsPerStatus3)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As NumberOfTransactionsPerStatus3
        Get
            Return CType(MyBase.Item(index), NumberOfTransactionsPerStatus3)
        End Get
        Set(ByVal value As NumberOfTransactionsPerStatus3)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Typed ArrayList wrapper for GenericOrganisationIdentification1 items.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class GenericOrganisationIdentification1Collection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As GenericOrganisationIdentification1) As GenericOrganisationIdentification1
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Appends a default GenericOrganisationIdentification1 and returns it for filling.
    ''' </summary>
    Public Overloads Function Add() As GenericOrganisationIdentification1
        Return Add(New GenericOrganisationIdentification1())
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As GenericOrganisationIdentification1)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As GenericOrganisationIdentification1)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As GenericOrganisationIdentification1
        Get
            Return CType(MyBase.Item(index), GenericOrganisationIdentification1)
        End Get
        Set(ByVal value As GenericOrganisationIdentification1)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' String list wrapper with value-equality Remove and a casting indexer, like the other string
''' lists.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class AddtlRmtInfCollection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As String) As String
        MyBase.Add(obj)
        Return obj
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As String)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As String
        Get
            Return CType(MyBase.Item(index), String)
        End Get
        Set(ByVal value As String)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

''' <summary>
''' Typed ArrayList wrapper for PaymentTransactionInformation25 items.
''' </summary>
<System.Serializable(), _
System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class PaymentTransactionInformation25Collection : Inherits System.Collections.ArrayList

    Public Overloads Function Add(ByVal obj As PaymentTransactionInformation25) As PaymentTransactionInformation25
        MyBase.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Appends a default PaymentTransactionInformation25 and returns the new instance for filling.
    ''' </summary>
    Public Overloads Function Add() As PaymentTransactionInformation25
        Return Add(New PaymentTransactionInformation25())
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As PaymentTransactionInformation25)
        MyBase.Insert(index, obj)
    End Sub

    Public Overloads Sub Remove(ByVal obj As PaymentTransactionInformation25)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As PaymentTransactionInformation25
        Get
            ' Casts the stored Object back to PaymentTransactionInformation25; an element of
            ' another type makes this throw InvalidCastException.
            Return CType(MyBase.Item(index), PaymentTransactionInformation25)
        End Get
        Set(ByVal value As PaymentTransactionInformation25)
            MyBase.Item(index) = value
        End Set
    End Property

End Class
