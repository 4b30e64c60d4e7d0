' Maps GroupHeader42 for XmlSerializer: MsgId and AddtlInf strings, a CreDtTm timestamp, and
' MsgRcpt and MsgPgntn objects of types PartyIdentification32 and Pagination, all qualified in the
' camt.053.001.02 namespace. The public obj fields hold the XML mapping, and the XmlIgnore
' properties are the accessors for code. CreDtTm is written only while objCreDtTmSpecified is
' True. The two object members are created on the first read through their properties, so merely
' reading one puts an element, possibly empty, into the output.
Imports System.Xml.Serialization

Namespace camt_053_001_02
    
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="GroupHeader42", Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02")> _
    Public Class GroupHeader42
        
        <System.Xml.Serialization.XmlElementAttribute("MsgId", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objMsgId As String
        
        <System.Xml.Serialization.XmlElementAttribute("CreDtTm", DataType:="dateTime", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCreDtTm As Date
        
        ''' <summary>
        ''' Nothing here means no MsgRcpt element is written; a non-null object is written with its
        ''' own members as child elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("MsgRcpt", _
            IsNullable:=false, Type:=GetType(PartyIdentification32), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objMsgRcpt As PartyIdentification32
        
        <System.Xml.Serialization.XmlElementAttribute("MsgPgntn", _
            IsNullable:=false, Type:=GetType(Pagination), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objMsgPgntn As Pagination
        
        <System.Xml.Serialization.XmlElementAttribute("AddtlInf", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objAddtlInf As String

        ''' <summary>
        ''' Sets the creation time to now without raising objCreDtTmSpecified, so CreDtTm stays out
        ''' of the XML until it is assigned through a property or the flag is set.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.objCreDtTm = System.DateTime.Now
        End Sub

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property MsgId() As String
            Get
                Return Me.objMsgId
            End Get
            Set(ByVal value As String)
                Me.objMsgId = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter marks the timestamp as present; assigning objCreDtTm directly leaves the flag
        ''' untouched.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CreDtTm() As Date
            Get
                Return Me.objCreDtTm
            End Get
            Set(ByVal value As Date)
                Me.objCreDtTm = value
                Me.objCreDtTmSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Converts between UTC and the stored local value: in a UTC-5 zone, setting 15:00 UTC
        ''' stores 10:00, and the getter turns that back into 15:00.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CreDtTmUtc() As Date
            Get
                Return Me.objCreDtTm.ToUniversalTime
            End Get
            Set(ByVal value As Date)
                Me.objCreDtTm = value.ToLocalTime
                Me.objCreDtTmSpecified = true
            End Set
        End Property

        ''' <summary>
        ''' Paired with objCreDtTm by name; the serializer sets it True on reading when CreDtTm was
        ''' present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public objCreDtTmSpecified As Boolean

        ''' <summary>
        ''' Lazy getter: the first read replaces Nothing with a new PartyIdentification32, which is
        ''' then kept and serialized, so test objMsgRcpt rather than this property to see whether a
        ''' recipient was set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property MsgRcpt() As PartyIdentification32
            Get
                If Me.objMsgRcpt Is Nothing Then
                    Me.objMsgRcpt = new PartyIdentification32()
                End If
                
                Return Me.objMsgRcpt
            End Get
            Set(ByVal value As PartyIdentification32)
                Me.objMsgRcpt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same lazy creation as MsgRcpt, here with a new Pagination; assigning Nothing clears it
        ''' only until the next read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property MsgPgntn() As Pagination
            Get
                If Me.objMsgPgntn Is Nothing Then
                    Me.objMsgPgntn = new Pagination()
                End If
                
                Return Me.objMsgPgntn
            End Get
            Set(ByVal value As Pagination)
                Me.objMsgPgntn = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property AddtlInf() As String
            Get
                Return Me.objAddtlInf
            End Get
            Set(ByVal value As String)
                Me.objAddtlInf = value
            End Set
        End Property
        
    End Class
    
End Namespace
