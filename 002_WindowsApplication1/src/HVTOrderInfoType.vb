' Describes one order as an order format token, repeated AccountInfo elements, an execution date,
' an amount and repeated Description elements, all H003-qualified, with unknown children kept in
' Any. Serialization goes only through the Obj_ fields. Every reference-typed property creates its
' object or collection on first read, while OrderFormat is a plain string wrapper. Reading
' ExecutionDate or Amount therefore makes that element appear in the output even if no value was
' ever assigned to it.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="HVTOrderInfoType", Namespace:="http://www.ebics.org/H003"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class HVTOrderInfoType
    
    <System.Xml.Serialization.XmlElementAttribute("OrderFormat", _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="token", _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_OrderFormat As String
    
    ''' <summary>
    ''' Each AccountInfo element maps to one HVTAccountInfoType item in this collection. XmlElement
    ''' on a collection field writes the items as repeated siblings with no wrapping element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AccountInfo", _
        Type:=GetType(HVTAccountInfoType), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_AccountInfoCollection As HVTAccountInfoTypeCollection
    
    <System.Xml.Serialization.XmlElementAttribute("ExecutionDate", _
        Type:=GetType(ExecutionDate), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_ExecutionDate As ExecutionDate
    
    <System.Xml.Serialization.XmlElementAttribute("Amount", _
        Type:=GetType(Amount), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_Amount As Amount
    
    ''' <summary>
    ''' Description elements are flattened the same way, one sibling per DescriptionCollection item.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", _
        Type:=GetType(Description), _
        IsNullable:=false, _
        Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        Namespace:="http://www.ebics.org/H003"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Obj_DescriptionCollection As DescriptionCollection
    
    <System.Xml.Serialization.XmlAnyElementAttribute()>  _
    Public [Any] As System.Xml.XmlElement()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OrderFormat() As String
        Get
            Return Me.Obj_OrderFormat
        End Get
        Set
            Me.Obj_OrderFormat = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AccountInfoCollection() As HVTAccountInfoTypeCollection
        Get
            ' A new empty collection is created and kept on first read, so callers can add
            ' accounts straight away. An empty collection writes no AccountInfo elements.
            If (Me.Obj_AccountInfoCollection Is Nothing) Then
                Me.Obj_AccountInfoCollection = New HVTAccountInfoTypeCollection
            End If
            Return Me.Obj_AccountInfoCollection
        End Get
        Set
            Me.Obj_AccountInfoCollection = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ExecutionDate() As ExecutionDate
        Get
            ' Creating ExecutionDate here causes an ExecutionDate element to be serialized even
            ' when its Value was never set.
            If (Me.Obj_ExecutionDate Is Nothing) Then
                Me.Obj_ExecutionDate = New ExecutionDate
            End If
            Return Me.Obj_ExecutionDate
        End Get
        Set
            Me.Obj_ExecutionDate = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Amount() As Amount
        Get
            ' Likewise creates an Amount on first read. Whether its isCredit attribute and text
            ' are written still depends on the Amount's own Specified flags.
            If (Me.Obj_Amount Is Nothing) Then
                Me.Obj_Amount = New Amount
            End If
            Return Me.Obj_Amount
        End Get
        Set
            Me.Obj_Amount = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DescriptionCollection() As DescriptionCollection
        Get
            ' Lazily created like AccountInfoCollection. Setting it to Nothing drops all
            ' Description elements from the output, and the next read starts a fresh empty
            ' collection.
            If (Me.Obj_DescriptionCollection Is Nothing) Then
                Me.Obj_DescriptionCollection = New DescriptionCollection
            End If
            Return Me.Obj_DescriptionCollection
        End Get
        Set
            Me.Obj_DescriptionCollection = value
        End Set
    End Property
End Class
