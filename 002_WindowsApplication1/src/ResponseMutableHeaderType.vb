' Models the mutable part of a response header for XmlSerializer: transaction phase, segment
' number, return code, report text and any extra elements. The public Obj_ fields carry the data,
' and the XmlIgnore properties wrap them. Optional value-typed members use paired Specified flags
' that only the property setters raise. The SegmentNumber child is created lazily on read, and
' ResponseMutableHeaderTypeSegmentNumber supplies the number as element text together with a
' lastSegment attribute.
Imports System.Xml.Serialization


<System.SerializableAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ResponseMutableHeaderType", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class ResponseMutableHeaderType
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(ElementName:="TransactionPhase", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_TransactionPhase As TransactionPhaseType
    
    ''' <summary>
    ''' The serializer matches this flag by name to Obj_TransactionPhase, and it decides whether
    ''' TransactionPhase is written. After deserialization it is True only if the element was
    ''' present.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Obj_TransactionPhaseSpecified As Boolean
    
    ''' <summary>
    ''' IsNullable true means a Nothing field is written as an element marked xsi:nil rather than
    ''' being left out.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ResponseMutableHeaderTypeSegmentNumber), ElementName:="SegmentNumber", IsNullable:=true, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_SegmentNumber As ResponseMutableHeaderTypeSegmentNumber
    
    ''' <summary>
    ''' ReturnCode and ReportText are plain strings, so a Nothing value omits that element.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(ElementName:="ReturnCode", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="token", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_ReturnCode As String
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlElementAttribute(ElementName:="ReportText", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="normalizedString", [Namespace]:="http://www.ebics.org/H003")>  _
    Public Obj_ReportText As String
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public Any() As System.Xml.XmlElement
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property TransactionPhase() As TransactionPhaseType
        Get
            Return Obj_TransactionPhase
        End Get
        Set(ByVal value As TransactionPhaseType)
            Obj_TransactionPhase = value
            ' Raising the flag in the setter ensures that a phase assigned through the property is
            ' serialized, even when it equals the type's default value.
            Obj_TransactionPhaseSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property SegmentNumber() As ResponseMutableHeaderTypeSegmentNumber
        Get
            ' The first read replaces Nothing with an empty SegmentNumber. On the next write this
            ' turns a nil element into a real one.
            If (Obj_SegmentNumber Is Nothing) Then
                Obj_SegmentNumber = New ResponseMutableHeaderTypeSegmentNumber
            End If
            Return Obj_SegmentNumber
        End Get
        Set(ByVal value As ResponseMutableHeaderTypeSegmentNumber)
            Obj_SegmentNumber = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ReturnCode() As String
        Get
            Return Obj_ReturnCode
        End Get
        Set(ByVal value As String)
            Obj_ReturnCode = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ReportText() As String
        Get
            Return Obj_ReportText
        End Get
        Set(ByVal value As String)
            Obj_ReportText = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class

''' <summary>
''' Carries a decimal as element text together with a lastSegment attribute, each optional through
''' its own Specified flag.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ResponseMutableHeaderTypeSegmentNumber", [Namespace]:="http://www.ebics.org/H003")>  _
Public Class ResponseMutableHeaderTypeSegmentNumber
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="lastSegment", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="boolean")>  _
    Public Obj_lastSegment As Boolean
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Obj_lastSegmentSpecified As Boolean
    
    ''' <summary>
    ''' The XmlText value holds the segment number itself. For example, setting Value = 3 and
    ''' lastSegment = True through the properties yields a SegmentNumber element with
    ''' lastSegment="true" and text 3.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlTextAttribute(DataType:="decimal")>  _
    Public Obj_Value As Decimal
    
    ''' <summary>
    ''' While this flag is False the decimal text is omitted, even though Obj_Value holds 0 by
    ''' default.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Obj_ValueSpecified As Boolean
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property lastSegment() As Boolean
        Get
            Return Obj_lastSegment
        End Get
        Set(ByVal value As Boolean)
            Obj_lastSegment = value
            Obj_lastSegmentSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Value() As Decimal
        Get
            Return Obj_Value
        End Get
        Set(ByVal value As Decimal)
            Obj_Value = value
            ' Only this setter marks the value as present. Code that writes Obj_Value directly
            ' must also set Obj_ValueSpecified.
            Obj_ValueSpecified = true
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
    End Sub
    
End Class
