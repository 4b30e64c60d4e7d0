' Maps the CurrencyExchange5 schema type for XmlSerializer: four strings (SrcCcy, TrgtCcy,
' UnitCcy, CtrctId), a Decimal XchgRate and a QtnDt timestamp, each a qualified element in the
' camt.053.001.02 namespace. The public obj fields carry the XML mapping, and the matching
' properties are marked XmlIgnore so that code works through them without the serializer writing
' anything twice. XchgRate and QtnDt are value types, so they are written only while their
' Specified flags are True, and the property setters raise those flags.
Imports System.Xml.Serialization

Namespace camt_053_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CurrencyExchange5", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
    Public Class CurrencyExchange5
        
        ''' <summary>
        ''' String elements like this one are left out when the field is Nothing, because IsNullable
        ''' is False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SrcCcy", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objSrcCcy As String
        
        <System.Xml.Serialization.XmlElementAttribute("TrgtCcy", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTrgtCcy As String
        
        <System.Xml.Serialization.XmlElementAttribute("UnitCcy", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objUnitCcy As String
        
        ''' <summary>
        ''' Defaults to 0, which looks the same as a real zero value, so whether the element appears
        ''' is decided by objXchgRateSpecified and not by this value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("XchgRate", DataType:="decimal", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objXchgRate As Decimal
        
        <System.Xml.Serialization.XmlElementAttribute("CtrctId", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCtrctId As String
        
        <System.Xml.Serialization.XmlElementAttribute("QtnDt", DataType:="dateTime", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objQtnDt As Date

        ''' <summary>
        ''' Seeds the date with the construction time but leaves objQtnDtSpecified False, so that
        ''' default is not written until QtnDt or QtnDtUtc is assigned or the flag is set directly.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.objQtnDt = System.DateTime.Now
        End Sub
        
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CtrctId() As String
            Get
                Return Me.objCtrctId
            End Get
            Set(ByVal value As String)
                Me.objCtrctId = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning through this setter raises objQtnDtSpecified; writing objQtnDt directly leaves
        ''' the flag as it was.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property QtnDt() As Date
            Get
                Return Me.objQtnDt
            End Get
            Set(ByVal value As Date)
                Me.objQtnDt = value
                Me.objQtnDtSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' UTC view of the stored local value: in a UTC+2 zone, setting 10:00 UTC stores 12:00, and
        ''' reading returns 10:00 again; ToLocalTime treats a value of Unspecified Kind as UTC.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property QtnDtUtc() As Date
            Get
                Return Me.objQtnDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objQtnDt = value.ToLocalTime
                Me.objQtnDtSpecified = true
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer pairs this flag with objQtnDt by name: when writing, it decides whether
        ''' QtnDt appears, and when reading, it is set True if the element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objQtnDtSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SrcCcy() As String
            Get
                Return Me.objSrcCcy
            End Get
            Set(ByVal value As String)
                Me.objSrcCcy = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TrgtCcy() As String
            Get
                Return Me.objTrgtCcy
            End Get
            Set(ByVal value As String)
                Me.objTrgtCcy = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property UnitCcy() As String
            Get
                Return Me.objUnitCcy
            End Get
            Set(ByVal value As String)
                Me.objUnitCcy = value
            End Set
        End Property

        ''' <summary>
        ''' Any value set here, 0 included, becomes serializable; check objXchgRateSpecified to tell
        ''' an unset XchgRate from a zero one.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property XchgRate() As Decimal
            Get
                Return Me.objXchgRate
            End Get
            Set(ByVal value As Decimal)
                Me.objXchgRate = value
                Me.objXchgRateSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Setting this back to False drops XchgRate from the output while keeping the stored
        ''' value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objXchgRateSpecified As Boolean
        
    End Class
    
End Namespace
