' Maps part of the ISO 20022 camt.053.001.02 statement schema onto classes that XmlSerializer
' reads and writes, with AccountStatement2 as the statement record that holds nested account,
' balance, entry and code types. Each schema element has a public obj-prefixed field that carries
' the XmlElement attribute, plus a matching XmlIgnore property that callers use, so serialization
' runs only through the fields. Optional value-type elements pair their field with a Boolean
' Specified flag that the property setter raises, so a number, date or enum is written only after
' it has been assigned through its property or read from XML. Getters of class-typed and
' collection members create an empty instance on first read. This lets callers chain into nested
' objects, but it also makes that element appear on the next write.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace camt_053_001_02

    ''' <summary>
    ''' Statement record with identification, sequence numbers, creation time, period, account and
    ''' related account, followed by the repeated interest, balance and entry lists. XmlType fixes
    ''' the schema type name and namespace independently of the VB class name. EditorBrowsable
    ''' Advanced, used on every class and field here, hides the member from IntelliSense when the
    ''' editor filters advanced members.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountStatement2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AccountStatement2

        ''' <summary>
        ''' Plain string element. Because IsNullable is False, a Nothing value is left out of the
        ''' output rather than written with an xsi:nil marker. The Id property adds no other
        ''' presence control.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Id", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objId As String


        ''' <summary>
        ''' Written in xs:decimal form. A Decimal can never be Nothing, so whether the element
        ''' appears depends only on objElctrncSeqNbSpecified below, not on this value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ElctrncSeqNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objElctrncSeqNb As Decimal


        ''' <summary>
        ''' XmlSerializer pairs this flag with objElctrncSeqNb by name (member name plus Specified).
        ''' While the flag is False the element is skipped, even for a non-zero number. When an
        ''' incoming document contains ElctrncSeqNb, the serializer sets the flag True. Assigning
        ''' objElctrncSeqNb directly leaves the flag untouched, so objElctrncSeqNb = 5 on its own
        ''' writes nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objElctrncSeqNbSpecified As Boolean


        ''' <summary>
        ''' Uses the same decimal-plus-flag arrangement as the electronic sequence number. The two
        ''' numbers are independent, so either, both or neither may be written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("LglSeqNb", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objLglSeqNb As Decimal


        ''' <summary>
        ''' Presence flag for objLglSeqNb. It is False after construction, so a fresh statement
        ''' carries no LglSeqNb until the property is set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objLglSeqNbSpecified As Boolean


        ''' <summary>
        ''' Serialized as xs:dateTime. How the time zone appears in the text follows the Kind of the
        ''' stored Date. Both the constructor and the CreDtTmUtc setter store a Local-kind value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CreDtTm", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCreDtTm As Date

        ''' <summary>
        ''' Controls whether CreDtTm is written. The constructor fills objCreDtTm but does not touch
        ''' this flag, so the default creation time stays out of the XML until CreDtTm or CreDtTmUtc
        ''' is assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCreDtTmSpecified As Boolean


        ''' <summary>
        ''' Class-typed child that is omitted while Nothing. Once the FrToDt getter has replaced
        ''' Nothing with an empty object, an FrToDt element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("FrToDt", Type:=GetType(DateTimePeriodDetails), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFrToDt As DateTimePeriodDetails


        ''' <summary>
        ''' Enumeration element with no DataType, so the serializer writes the XML name of the enum
        ''' member. An enum always holds some value, so presence depends on objCpyDplctIndSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CpyDplctInd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCpyDplctInd As CopyDuplicate1Code

        ''' <summary>
        ''' False by default, so an unset CpyDplctInd is dropped rather than written with the
        ''' field's default value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCpyDplctIndSpecified As Boolean


        ''' <summary>
        ''' Reporting source choice. It follows the same lazy-creation rule through the RptgSrc
        ''' property as the other class-typed members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RptgSrc", Type:=GetType(ReportingSource1Choice), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRptgSrc As ReportingSource1Choice


        ''' <summary>
        ''' The account is a CashAccount20, while RltdAcct below is a different class,
        ''' CashAccount16, so the two members cannot hold each other's objects.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Acct", Type:=GetType(CashAccount20), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAcct As CashAccount20


        <System.Xml.Serialization.XmlElementAttribute("RltdAcct", Type:=GetType(CashAccount16), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRltdAcct As CashAccount16


        ''' <summary>
        ''' XmlElement (rather than XmlArray) on this field makes the serializer treat it as an
        ''' inline list. Each item is written as its own Intrst element directly inside the
        ''' statement, with no wrapper element, and the Type argument names AccountInterest2 as the
        ''' item type. A Nothing or empty list writes no Intrst element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Intrst", Type:=GetType(AccountInterest2), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objIntrstCollection As AccountInterest2Collection


        ''' <summary>
        ''' Balances use the same flat mapping: each CashBalance3 becomes one Bal element, in list
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Bal", Type:=GetType(CashBalance3), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBalCollection As CashBalance3Collection


        ''' <summary>
        ''' A single summary object, not a list. It is mapped like the other class-typed children.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TxsSummry", Type:=GetType(TotalTransactions2), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTxsSummry As TotalTransactions2


        ''' <summary>
        ''' Statement entries, one Ntry element per ReportEntry2. Filling the list through
        ''' NtryCollection avoids null checks, because that getter always returns a non-null list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Ntry", Type:=GetType(ReportEntry2), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objNtryCollection As ReportEntry2Collection


        ''' <summary>
        ''' Free-text element that is suppressed while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AddtlStmtInf", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAddtlStmtInf As String

        ''' <summary>
        ''' XmlIgnore on every property stops the serializer from mapping each value a second time.
        ''' Data reaches the XML only through the obj fields above.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Id() As String
            Get
                Return objId
            End Get
            Set(value As String)
                objId = value
            End Set
        End Property



        ''' <summary>
        ''' The setter records presence as well as the value, which is what separates this property
        ''' from assigning the field directly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ElctrncSeqNb() As Decimal
            Get
                Return objElctrncSeqNb
            End Get
            Set(value As Decimal)
                objElctrncSeqNb = value
                ' Raising the flag here is what makes the value reach the XML. Assigning 0 still
                ' writes an ElctrncSeqNb element containing 0, because presence no longer depends
                ' on the number.
                objElctrncSeqNbSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property LglSeqNb() As Decimal
            Get
                Return objLglSeqNb
            End Get
            Set(value As Decimal)
                objLglSeqNb = value
                ' As with ElctrncSeqNb, this property cannot clear the flag. Only setting
                ' objLglSeqNbSpecified = False removes the element again.
                objLglSeqNbSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Direct view of the stored creation time. Whatever Kind the assigned Date has is stored
        ''' unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CreDtTm() As Date
            Get
                Return objCreDtTm
            End Get
            Set(value As Date)
                objCreDtTm = value
                objCreDtTmSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' UTC view over the same stored value. No separate value is kept, and the conversion runs
        ''' on every get and set.
        ''' </summary>
        <XmlIgnore()> _
        Public Property CreDtTmUtc() As Date
            Get
                ' ToUniversalTime treats a Local or Unspecified value as local time and returns a
                ' Utc-kind Date. On a machine at UTC+2, a stored 12:00 local reads back as 10:00
                ' UTC.
                Return Me.objCreDtTm.ToUniversalTime
            End Get
            Set(value As Date)
                ' Stored as local time, so CreDtTm and CreDtTmUtc describe the same instant.
                ' ToLocalTime treats an Unspecified value as UTC. On a UTC+2 machine, assigning
                ' 10:00 Utc stores 12:00 local, and assigning 10:00 Unspecified also stores 12:00.
                Me.objCreDtTm = value.ToLocalTime
                ' Either setter marks the creation time as present, so either one is enough to get
                ' CreDtTm written.
                objCreDtTmSpecified = True
            End Set
        End Property

        <XmlIgnore()> _
        Public Property FrToDt() As DateTimePeriodDetails
            Get
                ' Creates an empty period on first read, so callers can write FrToDt.something
                ' without a null check. The field then stays non-null, and the statement is
                ' serialized with an FrToDt element even if nothing was filled in. To check
                ' presence without causing this, test objFrToDt Is Nothing.
                If objFrToDt Is Nothing Then
                    objFrToDt = New DateTimePeriodDetails
                End If

                Return objFrToDt
            End Get
            Set(value As DateTimePeriodDetails)
                ' Assigning Nothing removes the element again, although the next read through the
                ' getter recreates an empty one.
                objFrToDt = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CpyDplctInd() As CopyDuplicate1Code
            Get
                Return objCpyDplctInd
            End Get
            Set(value As CopyDuplicate1Code)
                objCpyDplctInd = value
                ' Follows the same flag rule as the sequence numbers: any assigned member,
                ' including the enum's first member, is written from now on.
                objCpyDplctIndSpecified = True
            End Set
        End Property


        <XmlIgnore()> _
        Public Property RptgSrc() As ReportingSource1Choice
            Get
                ' The new ReportingSource1Choice is stored in the field, not just returned, so
                ' later reads see the same object and any changes made to it.
                If objRptgSrc Is Nothing Then
                    objRptgSrc = New ReportingSource1Choice
                End If

                Return objRptgSrc
            End Get
            Set(value As ReportingSource1Choice)
                objRptgSrc = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Acct() As CashAccount20
            Get
                ' Reading Acct on a statement that was deserialized without an Acct element
                ' returns a new empty account rather than Nothing, and that account is then
                ' written on the next serialization.
                If objAcct Is Nothing Then
                    objAcct = New CashAccount20
                End If

                Return objAcct
            End Get
            Set(value As CashAccount20)
                objAcct = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property RltdAcct() As CashAccount16
            Get
                ' The related account appears in the output only while the field is non-null. If
                ' no related account should be written, leave this getter unread.
                If objRltdAcct Is Nothing Then
                    objRltdAcct = New CashAccount16
                End If

                Return objRltdAcct
            End Get
            Set(value As CashAccount16)
                objRltdAcct = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property IntrstCollection() As AccountInterest2Collection
            Get
                ' Once created, the same list instance is returned on every read, so items added
                ' to it stay with the statement. The list is created even if no item is ever
                ' added, and it then writes nothing because it is empty.
                If objIntrstCollection Is Nothing Then
                    objIntrstCollection = New AccountInterest2Collection
                End If

                Return objIntrstCollection
            End Get
            Set(value As AccountInterest2Collection)
                ' Setting a list stores the caller's object by reference. Later changes to that
                ' object show up in this statement.
                objIntrstCollection = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property BalCollection() As CashBalance3Collection
            Get
                If objBalCollection Is Nothing Then
                    objBalCollection = New CashBalance3Collection
                End If

                Return objBalCollection
            End Get
            Set(value As CashBalance3Collection)
                objBalCollection = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TxsSummry() As TotalTransactions2
            Get
                ' Unlike the lists, an empty TxsSummry created here is written as an empty
                ' element, because the serializer writes any non-null class-typed child.
                If objTxsSummry Is Nothing Then
                    objTxsSummry = New TotalTransactions2
                End If

                Return objTxsSummry
            End Get
            Set(value As TotalTransactions2)
                objTxsSummry = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property NtryCollection() As ReportEntry2Collection
            Get
                ' Code that reads a deserialized statement with no Ntry elements sees an empty
                ' list here rather than Nothing, so it can loop over the list without a null
                ' check.
                If objNtryCollection Is Nothing Then
                    objNtryCollection = New ReportEntry2Collection
                End If

                Return objNtryCollection
            End Get
            Set(value As ReportEntry2Collection)
                objNtryCollection = value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property AddtlStmtInf() As String
            Get
                ' String members have neither a presence flag nor lazy creation. A stored Nothing
                ' is returned as it is.
                Return objAddtlStmtInf
            End Get
            Set(value As String)
                objAddtlStmtInf = value
            End Set
        End Property

        Public Sub New()
            ' Sets the creation time to the current local time so it never holds the default
            ' minimum date, but leaves objCreDtTmSpecified False. A caller that wants the element
            ' written must assign CreDtTm or CreDtTmUtc, for example CreDtTm = CreDtTm.
            ' XmlSerializer also runs this constructor when reading and then overwrites the value
            ' if the element is present.
            Me.objCreDtTm = DateTime.Now
        End Sub
    End Class

    ''' <summary>
    ''' Pairs a RateType4Choice with a CurrencyAndAmountRange2. Both children are class-typed and
    ''' created lazily by their properties.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="Rate3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class Rate3

        <System.Xml.Serialization.XmlElementAttribute("Tp", Type:=GetType(RateType4Choice), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As RateType4Choice

        <System.Xml.Serialization.XmlElementAttribute("VldtyRg", Type:=GetType(CurrencyAndAmountRange2), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objVldtyRg As CurrencyAndAmountRange2


        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As RateType4Choice
            Get
                ' Creating Tp on first read also makes Tp appear in the next serialized Rate3.
                If objTp Is Nothing Then
                    objTp = New RateType4Choice
                End If

                Return objTp
            End Get
            Set(value As RateType4Choice)
                objTp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property VldtyRg() As CurrencyAndAmountRange2
            Get
                ' VldtyRg follows the same rule. Keep objVldtyRg at Nothing to leave the range out
                ' of the XML.
                If objVldtyRg Is Nothing Then
                    objVldtyRg = New CurrencyAndAmountRange2
                End If

                Return objVldtyRg
            End Get
            Set(value As CurrencyAndAmountRange2)
                objVldtyRg = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Bank transaction code in two parts, Domn and Prtry. Each part is written when its field is
    ''' non-null, and the class sets no rule between them, so the caller decides which parts to
    ''' fill.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankTransactionCodeStructure4", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class BankTransactionCodeStructure4

        <System.Xml.Serialization.XmlElementAttribute("Domn", Type:=GetType(BankTransactionCodeStructure5), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objDomn As BankTransactionCodeStructure5

        <System.Xml.Serialization.XmlElementAttribute("Prtry", Type:=GetType(ProprietaryBankTransactionCodeStructure1), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As ProprietaryBankTransactionCodeStructure1


        <XmlIgnore()> _
        Public Property Domn() As BankTransactionCodeStructure5
            Get
                ' Reading Domn only to inspect it still attaches an empty
                ' BankTransactionCodeStructure5, which is then written.
                If objDomn Is Nothing Then
                    objDomn = New BankTransactionCodeStructure5
                End If

                Return objDomn
            End Get
            Set(value As BankTransactionCodeStructure5)
                objDomn = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Prtry() As ProprietaryBankTransactionCodeStructure1
            Get
                ' The Prtry getter behaves the same way, so reading both parts produces both
                ' elements.
                If objPrtry Is Nothing Then
                    objPrtry = New ProprietaryBankTransactionCodeStructure1
                End If

                Return objPrtry
            End Get
            Set(value As ProprietaryBankTransactionCodeStructure1)
                objPrtry = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Code pair made of two strings, Cd and SubFmlyCd, with no flags or lazy creation. Each
    ''' element is written exactly when its string is not Nothing.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="BankTransactionCodeStructure6", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class BankTransactionCodeStructure6

        <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As String


        <System.Xml.Serialization.XmlElementAttribute("SubFmlyCd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSubFmlyCd As String

        <XmlIgnore()> _
        Public Property Cd() As String
            Get
                Return objCd
            End Get
            Set(value As String)
                objCd = value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property SubFmlyCd() As String
            Get
                Return objSubFmlyCd
            End Get
            Set(value As String)
                objSubFmlyCd = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Entry detail container holding an optional batch object and an inline list of transaction
    ''' details.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="EntryDetails1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class EntryDetails1

        <System.Xml.Serialization.XmlElementAttribute("Btch", Type:=GetType(BatchInformation2), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBtch As BatchInformation2

        ''' <summary>
        ''' Each EntryTransaction2 in the list becomes one TxDtls element, with no wrapper around
        ''' the group.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TxDtls", Type:=GetType(EntryTransaction2), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTxDtlsCollection As EntryTransaction2Collection

        <XmlIgnore()> _
        Public Property Btch() As BatchInformation2
            Get
                ' Reading Btch creates an empty batch that is written as a Btch element, even when
                ' the entry only has transaction details.
                If objBtch Is Nothing Then
                    objBtch = New BatchInformation2
                End If

                Return objBtch
            End Get
            Set(value As BatchInformation2)
                objBtch = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TxDtlsCollection() As EntryTransaction2Collection
            Get
                ' Returns a non-null list, so transaction details can be appended without first
                ' assigning a list.
                If objTxDtlsCollection Is Nothing Then
                    objTxDtlsCollection = New EntryTransaction2Collection
                End If

                Return objTxDtlsCollection
            End Get
            Set(value As EntryTransaction2Collection)
                objTxDtlsCollection = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Creditor reference made of a typed reference object plus the reference string.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CreditorReferenceInformation2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CreditorReferenceInformation2

        <System.Xml.Serialization.XmlElementAttribute("Tp", Type:=GetType(CreditorReferenceType2), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As CreditorReferenceType2


        <System.Xml.Serialization.XmlElementAttribute("Ref", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRef As String


        <XmlIgnore()> _
        Public Property Tp() As CreditorReferenceType2
            Get
                ' A lazily created Tp is written as an empty Tp element if nothing is set on it.
                If objTp Is Nothing Then
                    objTp = New CreditorReferenceType2
                End If

                Return objTp
            End Get
            Set(value As CreditorReferenceType2)
                objTp = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Ref() As String
            Get
                Return objRef
            End Get
            Set(value As String)
                objRef = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Two alternative string elements, Cd and Prtry. Both are plain strings, so whichever is not
    ''' Nothing gets written. To produce only one alternative, leave the other at Nothing.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="Purpose2Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class Purpose2Choice

        <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As String

        <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As String


        <XmlIgnore()> _
        Public Property Cd() As String
            Get
                Return objCd
            End Get
            Set(value As String)
                objCd = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Prtry() As String
            Get
                Return objPrtry
            End Get
            Set(value As String)
                objPrtry = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Organisation identification made of a single BICOrBEI string and an inline list of other
    ''' identifiers. Either, both or neither may appear.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrganisationIdentification4", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class OrganisationIdentification4

        <System.Xml.Serialization.XmlElementAttribute("BICOrBEI", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objBICOrBEI As String

        ''' <summary>
        ''' Each GenericOrganisationIdentification1 is written as a separate Othr element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Othr", Type:=GetType(GenericOrganisationIdentification1), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objOthrCollection As GenericOrganisationIdentification1Collection


        <XmlIgnore()> _
        Public Property BICOrBEI() As String
            Get
                Return objBICOrBEI
            End Get
            Set(value As String)
                objBICOrBEI = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property OthrCollection() As GenericOrganisationIdentification1Collection
            Get
                ' Creating the list on read writes no Othr element until an item is added.
                If objOthrCollection Is Nothing Then
                    objOthrCollection = New GenericOrganisationIdentification1Collection
                End If

                Return objOthrCollection
            End Get
            Set(value As GenericOrganisationIdentification1Collection)
                objOthrCollection = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same two-string alternative layout as Purpose2Choice, with no presence flags.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrganisationIdentificationSchemeName1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class OrganisationIdentificationSchemeName1Choice

        <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As String

        <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As String


        <XmlIgnore()> _
        Public Property Cd() As String
            Get
                Return objCd
            End Get
            Set(value As String)
                objCd = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Prtry() As String
            Get
                Return objPrtry
            End Get
            Set(value As String)
                objPrtry = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Unlike Purpose2Choice, the Cd alternative here is an enumeration, so it needs its own
    ''' presence flag, while Prtry stays a plain string.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CashAccountType2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashAccountType2

        <System.Xml.Serialization.XmlElementAttribute("Cd", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCd As CashAccountType4Code

        ''' <summary>
        ''' Without this flag, an enum-typed Cd could not be left out. It stays False until the Cd
        ''' property is assigned or Cd is read from XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCdSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("Prtry", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtry As String

        <XmlIgnore()> _
        Public Property Cd() As CashAccountType4Code
            Get
                Return objCd
            End Get
            Set(value As CashAccountType4Code)
                objCd = value
                ' No property lowers this flag again. To drop Cd, for example when describing the
                ' account type with Prtry instead, set objCdSpecified = False directly.
                objCdSpecified = True
            End Set
        End Property


        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Prtry() As String
            Get
                Return objPrtry
            End Get
            Set(value As String)
                objPrtry = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Proprietary quantity given as two strings. Qty is text, not a number, so no numeric
    ''' formatting or parsing happens when it is written or read.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ProprietaryQuantity1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryQuantity1

        <System.Xml.Serialization.XmlElementAttribute("Tp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As String

        <System.Xml.Serialization.XmlElementAttribute("Qty", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objQty As String

        <XmlIgnore()> _
        Public Property Tp() As String
            Get
                Return objTp
            End Get
            Set(value As String)
                objTp = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Qty() As String
            Get
                Return objQty
            End Get
            Set(value As String)
                objQty = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Tax party with three string identifiers and an optional authorisation object.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxParty2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxParty2

        <System.Xml.Serialization.XmlElementAttribute("TaxId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTaxId As String

        <System.Xml.Serialization.XmlElementAttribute("RegnId", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRegnId As String

        <System.Xml.Serialization.XmlElementAttribute("TaxTp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTaxTp As String

        <System.Xml.Serialization.XmlElementAttribute("Authstn", Type:=GetType(TaxAuthorisation1), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAuthstn As TaxAuthorisation1

        <XmlIgnore()> _
        Public Property TaxId() As String
            Get
                Return objTaxId
            End Get
            Set(value As String)
                objTaxId = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property RegnId() As String
            Get
                Return objRegnId
            End Get
            Set(value As String)
                objRegnId = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TaxTp() As String
            Get
                Return objTaxTp
            End Get
            Set(value As String)
                objTaxTp = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Authstn() As TaxAuthorisation1
            Get
                ' Reading Authstn attaches an empty TaxAuthorisation1 to the party, which is then
                ' serialized as an Authstn element.
                If objAuthstn Is Nothing Then
                    objAuthstn = New TaxAuthorisation1
                End If

                Return objAuthstn
            End Get
            Set(value As TaxAuthorisation1)
                objAuthstn = value
            End Set
        End Property


    End Class

End Namespace
