' Holds one interest record for XML serialization: an interest type, any number of rates, a
' from-to period and a reason text, all as elements in the camt.053.001.02 namespace.
' XmlSerializer reads and writes only the public obj-prefixed fields, while the like-named
' properties are marked XmlIgnore and exist for code to use. Reading a reference-typed property
' creates an empty child object the first time, so it never returns Nothing. That side effect
' changes output: an element that was absent will then be written as an empty element.
Namespace camt_053_001_02

    ''' <summary>
    ''' The XmlType name and namespace tie this class to the schema type of the same name; renaming
    ''' the class does not change the XML, but editing these attribute values does.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.Xml.Serialization.XmlTypeAttribute(TypeName:="AccountInterest2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class AccountInterest2

        ''' <summary>
        ''' IsNullable False means a field left as Nothing is left out of the XML entirely, rather
        ''' than written with xsi:nil; the same holds for every field below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Tp", Type:=GetType(InterestType1Choice), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTp As InterestType1Choice

        ''' <summary>
        ''' Because XmlElement is placed on a collection field with item type Rate3, each item
        ''' becomes its own Rate element with no wrapping element, and an empty collection writes
        ''' none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Rate", Type:=GetType(Rate3), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRateCollection As Rate3Collection

        <System.Xml.Serialization.XmlElementAttribute("FrToDt", Type:=GetType(DateTimePeriodDetails), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objFrToDt As DateTimePeriodDetails

        ''' <summary>
        ''' A Nothing string is left out, but an empty string is still written as an empty Rsn
        ''' element, so clearing the reason means assigning Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Rsn", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, [Namespace]:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objRsn As [String]

        ''' <summary>
        ''' XmlIgnore keeps the property from being serialized a second time next to its backing
        ''' field; only objTp reaches the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Tp() As InterestType1Choice
            Get
                ' The first read fills objTp with a new InterestType1Choice. Code that only wants
                ' to test whether a type was received should check objTp directly, because reading
                ' Tp both hides its absence and adds an empty Tp element to later output.
                If (Me.objTp Is Nothing) Then
                    Me.objTp = New InterestType1Choice
                End If
                Return Me.objTp
            End Get
            Set(ByVal Value As InterestType1Choice)
                Me.objTp = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RateCollection() As Rate3Collection
            Get
                ' This creates an empty collection, so callers can add rates without a Nothing
                ' check. An empty collection still writes no Rate elements, so unlike Tp and
                ' FrToDt, reading this property does not change the output.
                If (Me.objRateCollection Is Nothing) Then
                    Me.objRateCollection = New Rate3Collection
                End If
                Return Me.objRateCollection
            End Get
            Set(ByVal Value As Rate3Collection)
                Me.objRateCollection = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property FrToDt() As DateTimePeriodDetails
            Get
                ' As with Tp, the first read puts an empty DateTimePeriodDetails into the record,
                ' and that object is then serialized as an FrToDt element.
                If (Me.objFrToDt Is Nothing) Then
                    Me.objFrToDt = New DateTimePeriodDetails
                End If
                Return Me.objFrToDt
            End Get
            Set(ByVal Value As DateTimePeriodDetails)
                Me.objFrToDt = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Rsn() As [String]
            Get
                ' Strings get no lazy default, so this property returns Nothing when no reason was
                ' read or set.
                Return Me.objRsn
            End Get
            Set(ByVal Value As [String])
                Me.objRsn = Value
            End Set
        End Property
    End Class
End Namespace
