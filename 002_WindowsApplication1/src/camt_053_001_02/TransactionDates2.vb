' Maps TransactionDates2 for XmlSerializer: seven Date fields (AccptncDtTm,
' TradActvtyCtrctlSttlmDt, TradDt, IntrBkSttlmDt, StartDt, EndDt, TxDtTm) and a
' ProprietaryDate2Collection, all in the camt.053.001.02 namespace. Each date follows one pattern:
' a public field carries the mapping, a plain property and a Utc property both store into that
' field and raise its Specified flag, and that flag alone decides whether the element is written.
' The constructor gives every date the current time, but all flags start False, so a new instance
' serializes with no dates until properties are assigned. AccptncDtTm and TxDtTm use the dateTime
' schema type; the other five use date, which drops the time of day on output.
Imports System.Xml.Serialization

Namespace camt_053_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransactionDates2", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
    Public Class TransactionDates2
        
        ''' <summary>
        ''' Uses the dateTime schema type, so the time of day is written along with the date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccptncDtTm", DataType:="dateTime", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAccptncDtTm As Date
        
        ''' <summary>
        ''' With the date schema type the serializer writes only the calendar date, so a time of day
        ''' set here is lost in a round trip through XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TradActvtyCtrctlSttlmDt", DataType:="date", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTradActvtyCtrctlSttlmDt As Date
        
        <System.Xml.Serialization.XmlElementAttribute("TradDt", DataType:="date", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTradDt As Date
        
        <System.Xml.Serialization.XmlElementAttribute("IntrBkSttlmDt", DataType:="date", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objIntrBkSttlmDt As Date
        
        <System.Xml.Serialization.XmlElementAttribute("StartDt", DataType:="date", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objStartDt As Date
        
        <System.Xml.Serialization.XmlElementAttribute("EndDt", DataType:="date", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objEndDt As Date
        
        <System.Xml.Serialization.XmlElementAttribute("TxDtTm", DataType:="dateTime", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTxDtTm As Date
        
        ''' <summary>
        ''' Because XmlElement sits on a collection field, each ProprietaryDate2 item is written as
        ''' its own Prtry element directly inside this one, with no wrapper element, and an empty or
        ''' Nothing collection writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Prtry", _
            IsNullable:=false, Type:=GetType(ProprietaryDate2), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objPrtryCollection As ProprietaryDate2Collection

        ''' <summary>
        ''' Each line calls DateTime.Now separately, so the seven defaults can differ by a few
        ''' ticks; none of the Specified flags is raised here.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.objAccptncDtTm = System.DateTime.Now
            Me.objTradActvtyCtrctlSttlmDt = System.DateTime.Now
            Me.objTradDt = System.DateTime.Now
            Me.objIntrBkSttlmDt = System.DateTime.Now
            Me.objStartDt = System.DateTime.Now
            Me.objEndDt = System.DateTime.Now
            Me.objTxDtTm = System.DateTime.Now
        End Sub
        
        ''' <summary>
        ''' Setting through this property stores the value unchanged and raises
        ''' objAccptncDtTmSpecified, which is the step that makes the date appear in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AccptncDtTm() As Date
            Get
                Return Me.objAccptncDtTm
            End Get
            Set(ByVal value As Date)
                Me.objAccptncDtTm = value
                Me.objAccptncDtTmSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Reads and writes the same field as AccptncDtTm, converting on the way: in a UTC+1 zone,
        ''' setting 08:00 UTC stores 09:00, and the getter returns 08:00; an incoming value of Kind
        ''' Local is stored as is.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AccptncDtTmUtc() As Date
            Get
                Return Me.objAccptncDtTm.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objAccptncDtTm = value.ToLocalTime
                Me.objAccptncDtTmSpecified = true
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer finds this flag by name, the field name plus Specified; it also sets it
        ''' True when reading XML that contains AccptncDtTm, so after deserializing it shows which
        ''' dates were present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAccptncDtTmSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TradActvtyCtrctlSttlmDt() As Date
            Get
                Return Me.objTradActvtyCtrctlSttlmDt
            End Get
            Set(ByVal value As Date)
                Me.objTradActvtyCtrctlSttlmDt = value
                Me.objTradActvtyCtrctlSttlmDtSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' For a date-only element, converting to local time can move the value across midnight: in
        ''' a UTC+3 zone, 22:00 UTC on one day is stored as 01:00 on the next, and the next day's
        ''' date is what gets written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TradActvtyCtrctlSttlmDtUtc() As Date
            Get
                Return Me.objTradActvtyCtrctlSttlmDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objTradActvtyCtrctlSttlmDt = value.ToLocalTime
                Me.objTradActvtyCtrctlSttlmDtSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTradActvtyCtrctlSttlmDtSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TradDt() As Date
            Get
                Return Me.objTradDt
            End Get
            Set(ByVal value As Date)
                Me.objTradDt = value
                Me.objTradDtSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Same conversion as the other Utc properties; since TradDt is written as a date only, the
        ''' day written is the local day of the converted value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TradDtUtc() As Date
            Get
                Return Me.objTradDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objTradDt = value.ToLocalTime
                Me.objTradDtSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTradDtSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property IntrBkSttlmDt() As Date
            Get
                Return Me.objIntrBkSttlmDt
            End Get
            Set(ByVal value As Date)
                Me.objIntrBkSttlmDt = value
                Me.objIntrBkSttlmDtSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' As with TradActvtyCtrctlSttlmDtUtc, a late-evening UTC value can land on the next local
        ''' day before IntrBkSttlmDt is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property IntrBkSttlmDtUtc() As Date
            Get
                Return Me.objIntrBkSttlmDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objIntrBkSttlmDt = value.ToLocalTime
                Me.objIntrBkSttlmDtSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objIntrBkSttlmDtSpecified As Boolean

        ''' <summary>
        ''' StartDt and EndDt are set independently; nothing in this class compares them or requires
        ''' one to come before the other.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property StartDt() As Date
            Get
                Return Me.objStartDt
            End Get
            Set(ByVal value As Date)
                Me.objStartDt = value
                Me.objStartDtSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property StartDtUtc() As Date
            Get
                Return Me.objStartDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objStartDt = value.ToLocalTime
                Me.objStartDtSpecified = true
            End Set
        End Property

        ''' <summary>
        ''' Clearing this flag removes StartDt from the output but keeps the stored value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objStartDtSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property EndDt() As Date
            Get
                Return Me.objEndDt
            End Get
            Set(ByVal value As Date)
                Me.objEndDt = value
                Me.objEndDtSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property EndDtUtc() As Date
            Get
                Return Me.objEndDt.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objEndDt = value.ToLocalTime
                Me.objEndDtSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objEndDtSpecified As Boolean

        ''' <summary>
        ''' One of the two fields written with the time of day, so hours and minutes set here
        ''' survive in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TxDtTm() As Date
            Get
                Return Me.objTxDtTm
            End Get
            Set(ByVal value As Date)
                Me.objTxDtTm = value
                Me.objTxDtTmSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' The value stored by this setter has Kind Local, and the getter converts it back, so a
        ''' UTC value set here reads back unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TxDtTmUtc() As Date
            Get
                Return Me.objTxDtTm.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objTxDtTm = value.ToLocalTime
                Me.objTxDtTmSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objTxDtTmSpecified As Boolean

        ''' <summary>
        ''' Lazy getter: reading replaces Nothing with an empty ProprietaryDate2Collection that is
        ''' kept, so callers can use the result without a null check, and an empty collection still
        ''' writes no Prtry elements.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PrtryCollection() As ProprietaryDate2Collection
            Get
                If Me.objPrtryCollection Is Nothing Then
                    Me.objPrtryCollection = new ProprietaryDate2Collection()
                End If
                
                Return Me.objPrtryCollection
            End Get
            Set(ByVal value As ProprietaryDate2Collection)
                Me.objPrtryCollection = value
            End Set
        End Property
        
    End Class
    
End Namespace
