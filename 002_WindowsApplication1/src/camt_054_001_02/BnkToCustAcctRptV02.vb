' Maps objects to and from XML elements in the camt.054.001.02 namespace through XmlSerializer,
' and adds strongly typed ArrayList lists for the elements that repeat. Each message class stores
' its data in public double-underscore fields that carry the XmlElement mapping. The matching
' public properties are marked XmlIgnore and only wrap those fields, so each value is written
' once. Optional value-type fields are paired with a Specified flag that the property setter
' raises. Properties of class types other than String create their field on first read, and
' collection properties create an empty list the same way. Each list entry becomes one repeated
' element.
Namespace camt_054_001_02

    ''' <summary>
    ''' Typed list of ProprietaryDate2 entries over ArrayList. The typed members are declared with
    ''' Overloads and Shadows, so the base Add and Insert that take Object can still be called, even
    ''' on this type. An object of another type added that way makes the typed indexer throw
    ''' InvalidCastException when that slot is read.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ProprietaryDate2Collection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Appends the item and returns the same reference, so a caller can add it and go on
        ''' filling it in within one expression. Nothing is accepted and stored as an entry.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As ProprietaryDate2) As ProprietaryDate2
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Builds a new ProprietaryDate2 with its default constructor, appends it and returns it
        ''' for the caller to populate. Two calls give two separate entries, so Count goes from 0 to
        ''' 2.
        ''' </summary>
        Public Overloads Function Add() As ProprietaryDate2
            Return Add(New ProprietaryDate2)
        End Function

        ''' <summary>
        ''' The index may run from 0 to Count inclusive, and passing Count appends at the end. Any
        ''' other value raises ArgumentOutOfRangeException from ArrayList, and the list is left
        ''' unchanged.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ProprietaryDate2)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Removes only the first entry that Equals the argument, and does nothing when no entry
        ''' matches. For a class that does not override Equals, this is a match on the same
        ''' reference, so a different object with equal contents is not removed.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As ProprietaryDate2)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Shadows the base Object indexer so that reads come back typed. Valid indexes run from 0
        ''' to Count - 1. The setter overwrites a slot in place and never changes Count.
        ''' </summary>
        Default Public Shadows Property Item(ByVal index As Integer) As ProprietaryDate2
            Get
                Return CType(MyBase.Item(index), ProprietaryDate2)
            End Get
            Set(ByVal Value As ProprietaryDate2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of String entries. It has no parameterless Add, because there is no object to
    ''' build, so every entry is supplied by the caller.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AddtlRmtInfCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Returns the string it stored, in line with the object lists, so Add can be used inside
        ''' an expression.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Strings compare by value, so Remove("abc") removes the first entry equal to "abc" even
        ''' when it is a different String instance. Later duplicates stay in the list.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As String
            Get
                Return CType(MyBase.Item(index), String)
            End Get
            Set(ByVal Value As String)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of ChargesInformation6 entries, with the same Add, Insert, Remove and indexer
    ''' rules as the ProprietaryDate2 list.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ChargesInformation6Collection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As ChargesInformation6) As ChargesInformation6
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Each call appends a fresh ChargesInformation6. To change an existing entry, read it back
        ''' through the indexer instead of calling Add again.
        ''' </summary>
        Public Overloads Function Add() As ChargesInformation6
            Return Add(New ChargesInformation6)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As ChargesInformation6)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As ChargesInformation6)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As ChargesInformation6
            Get
                Return CType(MyBase.Item(index), ChargesInformation6)
            End Get
            Set(ByVal Value As ChargesInformation6)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of ReferredDocumentInformation3 entries. The Insert index must be between 0 and
    ''' Count, and indexer reads must be between 0 and Count - 1.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReferredDocumentInformation3Collection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As ReferredDocumentInformation3) As ReferredDocumentInformation3
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As ReferredDocumentInformation3
            Return Add(New ReferredDocumentInformation3)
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
            Set(ByVal Value As ReferredDocumentInformation3)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' String list that ReturnReasonInformation10 uses for AddtlInf. Each entry is written as its
    ''' own AddtlInf element, in list order.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AddtlInfCollection
        Inherits System.Collections.ArrayList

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

        ''' <summary>
        ''' A Nothing entry can be stored and read back through the indexer, because CType of
        ''' Nothing to String gives Nothing rather than failing.
        ''' </summary>
        Default Public Shadows Property Item(ByVal index As Integer) As String
            Get
                Return CType(MyBase.Item(index), String)
            End Get
            Set(ByVal Value As String)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of AmountAndCurrencyExchangeDetails4 entries. The parameterless Add returns the
    ''' new instance so that its fields can be set after it is already in the list.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountAndCurrencyExchangeDetails4Collection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As AmountAndCurrencyExchangeDetails4) As AmountAndCurrencyExchangeDetails4
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As AmountAndCurrencyExchangeDetails4
            Return Add(New AmountAndCurrencyExchangeDetails4)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AmountAndCurrencyExchangeDetails4)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As AmountAndCurrencyExchangeDetails4)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As AmountAndCurrencyExchangeDetails4
            Get
                Return CType(MyBase.Item(index), AmountAndCurrencyExchangeDetails4)
            End Get
            Set(ByVal Value As AmountAndCurrencyExchangeDetails4)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list that TaxInformation3 uses for its Rcrd elements. The order of the list is the
    ''' order in which those elements are written and read.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxRecord1Collection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As TaxRecord1) As TaxRecord1
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As TaxRecord1
            Return Add(New TaxRecord1)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As TaxRecord1)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As TaxRecord1)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As TaxRecord1
            Get
                Return CType(MyBase.Item(index), TaxRecord1)
            End Get
            Set(ByVal Value As TaxRecord1)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of CashBalanceAvailability2 entries. Remove finds its match with Equals, so an
    ''' instance that is not in the list leaves it untouched.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class CashBalanceAvailability2Collection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As CashBalanceAvailability2) As CashBalanceAvailability2
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As CashBalanceAvailability2
            Return Add(New CashBalanceAvailability2)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As CashBalanceAvailability2)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As CashBalanceAvailability2)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As CashBalanceAvailability2
            Get
                Return CType(MyBase.Item(index), CashBalanceAvailability2)
            End Get
            Set(ByVal Value As CashBalanceAvailability2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' String list with the same members as the other String lists. Values are stored as given, and
    ''' empty or duplicate strings are kept as separate entries.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class UstrdCollection
        Inherits System.Collections.ArrayList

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
            Set(ByVal Value As String)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of TransactionQuantities1Choice entries. A read through the indexer fails with a
    ''' cast error if something of another type was added through the base Object overload.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TransactionQuantities1ChoiceCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As TransactionQuantities1Choice) As TransactionQuantities1Choice
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As TransactionQuantities1Choice
            Return Add(New TransactionQuantities1Choice)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As TransactionQuantities1Choice)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As TransactionQuantities1Choice)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As TransactionQuantities1Choice
            Get
                Return CType(MyBase.Item(index), TransactionQuantities1Choice)
            End Get
            Set(ByVal Value As TransactionQuantities1Choice)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of TotalsPerBankTransactionCode2 entries. The parameterless Add appends a
    ''' default-constructed instance at the end.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TotalsPerBankTransactionCode2Collection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As TotalsPerBankTransactionCode2) As TotalsPerBankTransactionCode2
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As TotalsPerBankTransactionCode2
            Return Add(New TotalsPerBankTransactionCode2)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As TotalsPerBankTransactionCode2)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As TotalsPerBankTransactionCode2)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As TotalsPerBankTransactionCode2
            Get
                Return CType(MyBase.Item(index), TotalsPerBankTransactionCode2)
            End Get
            Set(ByVal Value As TotalsPerBankTransactionCode2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of EntryTransaction2 entries. Insert shifts the entry at the given index and
    ''' every later entry up by one.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class EntryTransaction2Collection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As EntryTransaction2) As EntryTransaction2
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As EntryTransaction2
            Return Add(New EntryTransaction2)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As EntryTransaction2)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As EntryTransaction2)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As EntryTransaction2
            Get
                Return CType(MyBase.Item(index), EntryTransaction2)
            End Get
            Set(ByVal Value As EntryTransaction2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of GenericOrganisationIdentification1 entries, following the same typed Add,
    ''' Insert, Remove and indexer pattern as the other object lists.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class GenericOrganisationIdentification1Collection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As GenericOrganisationIdentification1) As GenericOrganisationIdentification1
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As GenericOrganisationIdentification1
            Return Add(New GenericOrganisationIdentification1)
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
            Set(ByVal Value As GenericOrganisationIdentification1)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed list of RemittanceLocation2 entries. Removing an entry shifts the later entries down
    ''' by one, so indexes read before a Remove can point to a different entry afterwards.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class RemittanceLocation2Collection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As RemittanceLocation2) As RemittanceLocation2
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As RemittanceLocation2
            Return Add(New RemittanceLocation2)
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As RemittanceLocation2)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As RemittanceLocation2)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As RemittanceLocation2
            Get
                Return CType(MyBase.Item(index), RemittanceLocation2)
            End Get
            Set(ByVal Value As RemittanceLocation2)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class


    ' Structures and components 

    ' Unique and unambiguous identification scheme name. 
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="FinancialIdentificationSchemeName1Choice", _
      [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class FinancialIdentificationSchemeName1Choice
        ' Name of the identification scheme, in a coded form as published by an external list. 
        <System.Xml.Serialization.XmlElement(ElementName:="Cd", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Cd As String
        ''' <summary>
        ''' The serializer reads and writes __Cd directly, and this property is excluded from XML so
        ''' the Cd element is not emitted twice. A Nothing value leaves the Cd element out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Cd() As String
            Get
                Return __Cd
            End Get
            Set(ByVal Value As String)
                __Cd = Value
            End Set
        End Property


        ' Name of the identification scheme, in a free text form. 
        <System.Xml.Serialization.XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Prtry As String
        ''' <summary>
        ''' The class does not keep Cd and Prtry mutually exclusive. Whenever both fields are
        ''' non-null, both elements are written, so a caller that switches forms must set the other
        ''' one back to Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Prtry() As String
            Get
                Return __Prtry
            End Get
            Set(ByVal Value As String)
                __Prtry = Value
            End Set
        End Property

    End Class


    ' Structures and components 

    ' Specifies the lower and/or upper bound of a range. 
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="AmountRangeBoundary1", _
      [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AmountRangeBoundary1
        ' Bounding amount. 
        <System.Xml.Serialization.XmlElement(ElementName:="BdryAmt", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __BdryAmt As Decimal
        ''' <summary>
        ''' Flag for __BdryAmt, following the XmlSerializer naming rule of member name plus
        ''' Specified. While it is False, the BdryAmt element is left out on write. On read, the
        ''' serializer sets it when the element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __BdryAmtSpecified As Boolean
        ''' <summary>
        ''' The setter raises the flag for any value, 0 included. BdryAmt = 0D therefore produces a
        ''' BdryAmt element holding 0, while a new instance writes none. The property cannot clear
        ''' the flag; only assigning False to __BdryAmtSpecified does that.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property BdryAmt() As Decimal
            Get
                Return __BdryAmt
            End Get
            Set(ByVal Value As Decimal)
                __BdryAmt = Value
                __BdryAmtSpecified = True
            End Set
        End Property

        ' Amount defined is part of the range or not. 
        <System.Xml.Serialization.XmlElement(ElementName:="Incl", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="boolean", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Incl As Boolean
        ''' <summary>
        ''' A Boolean on its own cannot tell false apart from absent, so this flag carries that
        ''' difference. A new instance writes no Incl element, but after Incl = False an Incl
        ''' element with the value false is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __InclSpecified As Boolean
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Incl() As Boolean
            Get
                Return __Incl
            End Get
            Set(ByVal Value As Boolean)
                __Incl = Value
                __InclSpecified = True
            End Set
        End Property

    End Class


    ' Structures and components 

    ' Identification of a person; for example, a consumer or a customer. 
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="PersonIdentificationSchemeName1Choice", _
      [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class PersonIdentificationSchemeName1Choice
        ' Name of the identification scheme, in a coded form as published by an external list. 
        <System.Xml.Serialization.XmlElement(ElementName:="Cd", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Cd As String
        ''' <summary>
        ''' The members are the same as in FinancialIdentificationSchemeName1Choice, but this is a
        ''' separate CLR type with its own XmlType name. An instance of one cannot stand in for the
        ''' other.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Cd() As String
            Get
                Return __Cd
            End Get
            Set(ByVal Value As String)
                __Cd = Value
            End Set
        End Property


        ' Name of the identification scheme, in a free text form. 
        <System.Xml.Serialization.XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Prtry As String
        ''' <summary>
        ''' As with the other choice classes, nothing here stops Cd and Prtry from being set
        ''' together, and each non-null one is serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Prtry() As String
            Get
                Return __Prtry
            End Get
            Set(ByVal Value As String)
                __Prtry = Value
            End Set
        End Property

    End Class


    ' Structures and components 

    ' Unique and unambiguous identification of an organisation.  This can be in the form of a fully defined and registered BIC, an entity identifier as registered on a local component basis (for instance DUNS number), a proprietary code as defined on a community basis, or by other identification (for instance a tax identification number assigned by a tax authority). 
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="OrganisationIdentificationSchemeName1Choice", _
      [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class OrganisationIdentificationSchemeName1Choice
        ' Name of the identification scheme, in a coded form as published by an external list. 
        <System.Xml.Serialization.XmlElement(ElementName:="Cd", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Cd As String
        ''' <summary>
        ''' String pass-through with no validation. Any text, including an empty string, is written
        ''' as a Cd element, and only Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Cd() As String
            Get
                Return __Cd
            End Get
            Set(ByVal Value As String)
                __Cd = Value
            End Set
        End Property

        ' Name of the identification scheme, in a free text form. 
        <System.Xml.Serialization.XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Prtry As String
        ''' <summary>
        ''' To switch this choice from code form to free-text form, assign Prtry and also set Cd to
        ''' Nothing. Otherwise both elements appear in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Prtry() As String
            Get
                Return __Prtry
            End Get
            Set(ByVal Value As String)
                __Prtry = Value
            End Set
        End Property

    End Class


    ' Structures and components 

    ' Specifies the technical communication channel via which entries are reported. 
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="TechnicalInputChannel1Choice", _
      [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TechnicalInputChannel1Choice
        ' Low level code passed to the system.  Such a low-level direct system code is not part of a standard and will depend on the underlying technology / type of equipment. 
        <System.Xml.Serialization.XmlElement(ElementName:="Cd", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Cd As String
        ''' <summary>
        ''' Cd and Prtry here are plain strings. No list of allowed codes is checked in this class,
        ''' so whatever is assigned is serialized as given.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Cd() As String
            Get
                Return __Cd
            End Get
            Set(ByVal Value As String)
                __Cd = Value
            End Set
        End Property

        ' Specific proprietary code passed to the system.  Such a low-level proprietary code is not part of a standard and will depend on the underlying technology / type of equipment defined between the sender and the receiver. 
        <System.Xml.Serialization.XmlElement(ElementName:="Prtry", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Prtry As String
        ''' <summary>
        ''' Setting this alongside Cd yields both elements, because the class holds both fields
        ''' independently.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Prtry() As String
            Get
                Return __Prtry
            End Get
            Set(ByVal Value As String)
                __Prtry = Value
            End Set
        End Property

    End Class


    ' Structures and components 

    ' Provides details on the amount of the tax and on the tax party. 
    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="TaxInformation3", _
      [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class TaxInformation3
        ' Creditor of the tax information. 
        <System.Xml.Serialization.XmlElement(Type:=GetType(TaxParty1), ElementName:="Cdtr", IsNullable:=False, _
         Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public __Cdtr As TaxParty1
        ''' <summary>
        ''' When the field is Nothing, the getter creates an empty TaxParty1 and stores it. Any
        ''' read, even one that only inspects a member of it, therefore makes the field non-null,
        ''' and a Cdtr element appears on the next serialization. Assigning Nothing through the
        ''' setter drops it again, until the next read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Cdtr() As TaxParty1
            Get
                If __Cdtr Is Nothing Then __Cdtr = New TaxParty1
                Return __Cdtr
            End Get
            Set(ByVal Value As TaxParty1)
                __Cdtr = Value
            End Set
        End Property

        ' Debtor of the tax information. 
        <System.Xml.Serialization.XmlElement(Type:=GetType(TaxParty2), ElementName:="Dbtr", IsNullable:=False, _
         Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __Dbtr As TaxParty2
        ''' <summary>
        ''' Uses the same lazy creation for TaxParty2. To test whether a debtor was supplied without
        ''' creating one, check __Dbtr Is Nothing rather than reading the property.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Dbtr() As TaxParty2
            Get
                If __Dbtr Is Nothing Then __Dbtr = New TaxParty2
                Return __Dbtr
            End Get
            Set(ByVal Value As TaxParty2)
                __Dbtr = Value
            End Set
        End Property

        ' Tax collection agency. 
        <System.Xml.Serialization.XmlElement(ElementName:="AdmstnZn", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __AdmstnZn As String
        ''' <summary>
        ''' Unlike the object-typed properties, this never creates a value. Nothing stays Nothing,
        ''' and no AdmstnZn element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Property AdmstnZn() As String
            Get
                Return __AdmstnZn
            End Get
            Set(ByVal Value As String)
                __AdmstnZn = Value
            End Set
        End Property

        ' Reference that was indicated by the tax collection agency to uniquely identify the payment. 
        <System.Xml.Serialization.XmlElement(ElementName:="RefNb", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __RefNb As String
        ''' <summary>
        ''' Plain string pass-through. An empty string still produces an empty RefNb element, while
        ''' Nothing produces none.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property RefNb() As String
            Get
                Return __RefNb
            End Get
            Set(ByVal Value As String)
                __RefNb = Value
            End Set
        End Property

        ' Method used to indicate the tax details; for example, tax in a bar code. 
        <System.Xml.Serialization.XmlElement(ElementName:="Mtd", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Mtd As String
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Mtd() As String
            Get
                Return __Mtd
            End Get
            Set(ByVal Value As String)
                __Mtd = Value
            End Set
        End Property

        ' Total amount of money on which the tax is based. 
        <System.Xml.Serialization.XmlElement(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="TtlTaxblBaseAmt", _
         IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __TtlTaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount
        ''' <summary>
        ''' Creates an empty ActiveOrHistoricCurrencyAndAmount on first read. TtlTaxblBaseAmt and
        ''' TtlTaxAmt each get their own instance this way. If the same object is assigned to both,
        ''' they share it, and a change through one shows in the other.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
      Public Property TtlTaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                If __TtlTaxblBaseAmt Is Nothing Then __TtlTaxblBaseAmt = New ActiveOrHistoricCurrencyAndAmount
                Return __TtlTaxblBaseAmt
            End Get
            Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
                __TtlTaxblBaseAmt = Value
            End Set
        End Property

        ' Total amount of the tax. 
        <System.Xml.Serialization.XmlElement(Type:=GetType(ActiveOrHistoricCurrencyAndAmount), ElementName:="TtlTaxAmt", IsNullable:=False, _
         Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __TtlTaxAmt As ActiveOrHistoricCurrencyAndAmount
        ''' <summary>
        ''' The lazy getter means that merely reading TtlTaxAmt, for example to compare it, adds a
        ''' TtlTaxAmt element to the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
          Public Property TtlTaxAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                If __TtlTaxAmt Is Nothing Then __TtlTaxAmt = New ActiveOrHistoricCurrencyAndAmount
                Return __TtlTaxAmt
            End Get
            Set(ByVal Value As ActiveOrHistoricCurrencyAndAmount)
                __TtlTaxAmt = Value
            End Set
        End Property


        ' Date by which tax related to a previous tax reporting shall be or has been paid; for example, property tax paid once a year by an individual to a municipality. 
        <System.Xml.Serialization.XmlElement(ElementName:="Dt", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="date", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Dt As DateTime
        ''' <summary>
        ''' This flag stays False after construction even though the constructor fills __Dt. A new
        ''' instance therefore writes no Dt element until Dt or DtUtc is assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
          <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
          Public __DtSpecified As Boolean
        ''' <summary>
        ''' Stores the DateTime as given. The field is mapped with the schema type date, so only the
        ''' date part reaches the XML and the time of day is dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Dt() As DateTime
            Get
                Return __Dt
            End Get
            Set(ByVal Value As DateTime)
                __Dt = Value
                __DtSpecified = True
            End Set
        End Property
        ''' <summary>
        ''' UTC view over the same field that Dt uses. Reading converts __Dt with ToUniversalTime,
        ''' which treats a value of Unspecified kind as local. Writing applies ToLocalTime before
        ''' storing. In a UTC+2 zone, setting DtUtc to 23:30 UTC stores 01:30 local on the next day,
        ''' so the written Dt date is one day later than the UTC date supplied.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
          Public Property DtUtc() As DateTime
            Get
                Return __Dt.ToUniversalTime
            End Get
            Set(ByVal Value As DateTime)
                __Dt = Value.ToLocalTime
                __DtSpecified = True
            End Set
        End Property

        ' Sequence number of the tax report. 
        <System.Xml.Serialization.XmlElement(ElementName:="SeqNb", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="decimal", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __SeqNb As Decimal
        ''' <summary>
        ''' Presence flag for __SeqNb. While False, the SeqNb element is omitted, even though
        ''' __SeqNb then holds 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
           <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
           Public __SeqNbSpecified As Boolean
        ''' <summary>
        ''' Like the other value-type setters, assigning any value, 0 included, marks the sequence
        ''' number as present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property SeqNb() As Decimal
            Get
                Return __SeqNb
            End Get
            Set(ByVal Value As Decimal)
                __SeqNb = Value
                __SeqNbSpecified = True
            End Set
        End Property

        ' Tax record provides additional details on the underlying tax. 
        <System.Xml.Serialization.XmlElement(Type:=GetType(TaxRecord1), ElementName:="Rcrd", IsNullable:=False, _
         Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __RcrdCollection As TaxRecord1Collection
        ''' <summary>
        ''' Creates an empty TaxRecord1Collection on first read. An empty list writes no Rcrd
        ''' element, so unlike the single-object getters, this lazy creation leaves the output
        ''' unchanged. Each TaxRecord1 in the list becomes one Rcrd element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property RcrdCollection() As TaxRecord1Collection
            Get
                If __RcrdCollection Is Nothing Then __RcrdCollection = New TaxRecord1Collection
                Return __RcrdCollection
            End Get
            Set(ByVal Value As TaxRecord1Collection)
                __RcrdCollection = Value
            End Set
        End Property

        ''' <summary>
        ''' Seeds __Dt with the current local time, so Dt and DtUtc return that moment until a value
        ''' is assigned. The time is not serialized on its own because the Specified flag is left
        ''' False. On deserialization, the serializer calls this constructor first and then
        ''' overwrites __Dt when a Dt element is present.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            __Dt = System.DateTime.Now
        End Sub

    End Class


    ' Structures and components 

    <System.Serializable(), _
     System.Xml.Serialization.XmlType(TypeName:="ReturnReasonInformation10", _
      [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ReturnReasonInformation10
        ' Complete original elements of the payment entry to which the return applies.  This element and its subelements originate from any related entry with Credit Debit Indicator equal to Debit. 
        <System.Xml.Serialization.XmlElement(Type:=GetType(BankTransactionCodeStructure4), ElementName:="OrgnlBkTxCd", _
         IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __OrgnlBkTxCd As BankTransactionCodeStructure4
        ''' <summary>
        ''' Creates an empty BankTransactionCodeStructure4 when the field is Nothing. Reading the
        ''' property therefore causes an OrgnlBkTxCd element to be written, even if none of its
        ''' members are set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property OrgnlBkTxCd() As BankTransactionCodeStructure4
            Get
                If __OrgnlBkTxCd Is Nothing Then __OrgnlBkTxCd = New BankTransactionCodeStructure4
                Return __OrgnlBkTxCd
            End Get
            Set(ByVal Value As BankTransactionCodeStructure4)
                __OrgnlBkTxCd = Value
            End Set
        End Property

        ' Party that originally generated the entry to be returned; used to identify further details of the original generator of the transaction. 
        <System.Xml.Serialization.XmlElement(Type:=GetType(PartyIdentification32), ElementName:="Orgtr", IsNullable:=False, _
         Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Orgtr As PartyIdentification32
        ''' <summary>
        ''' Uses the same lazy creation for PartyIdentification32. Test __Orgtr Is Nothing to see
        ''' whether an originator exists without adding one.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Orgtr() As PartyIdentification32
            Get
                If __Orgtr Is Nothing Then __Orgtr = New PartyIdentification32
                Return __Orgtr
            End Get
            Set(ByVal Value As PartyIdentification32)
                __Orgtr = Value
            End Set
        End Property

        ' Specifies the reason for return coded or as a text.  It also provides the return originator if different from the original transaction parties. 
        <System.Xml.Serialization.XmlElement(Type:=GetType(ReturnReason5Choice), ElementName:="Rsn", IsNullable:=False, _
         Form:=Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __Rsn As ReturnReason5Choice
        ''' <summary>
        ''' Creates an empty ReturnReason5Choice on first read. The reason is written as an Rsn
        ''' element from then on, unless Nothing is assigned back through the setter.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property Rsn() As ReturnReason5Choice
            Get
                If __Rsn Is Nothing Then __Rsn = New ReturnReason5Choice
                Return __Rsn
            End Get
            Set(ByVal Value As ReturnReason5Choice)
                __Rsn = Value
            End Set
        End Property

        ' Further details of the reason for the return. 
        <System.Xml.Serialization.XmlElement(Type:=GetType(String), ElementName:="AddtlInf", IsNullable:=False, Form:=Xml.Schema.XmlSchemaForm.Qualified, _
         DataType:="string", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.054.001.02")> _
      <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
      Public __AddtlInfCollection As AddtlInfCollection
        ''' <summary>
        ''' Supplies an empty list on first use, so callers can call AddtlInfCollection.Add("text")
        ''' straight away. Each string becomes its own AddtlInf element, and an empty list writes
        ''' none.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
            Public Property AddtlInfCollection() As AddtlInfCollection
            Get
                If __AddtlInfCollection Is Nothing Then __AddtlInfCollection = New AddtlInfCollection
                Return __AddtlInfCollection
            End Get
            Set(ByVal Value As AddtlInfCollection)
                __AddtlInfCollection = Value
            End Set
        End Property

    End Class

End Namespace
