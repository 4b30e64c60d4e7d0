' Carries the reference identifiers of one camt.053.001.02 transaction for XmlSerializer: nine
' string references and one proprietary reference object. Each string property passes its value
' straight to its field without checks. A string field is written whenever it is not Nothing,
' whether empty or not. The proprietary reference is created on first read, so reading Prtry makes
' it appear in output. Element order in the XML follows the order in which the fields are
' declared.
Imports System.Xml
Imports System.Xml.Serialization


Namespace camt_053_001_02
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransactionReferences2", Namespace:= _
    "urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class TransactionReferences2


    ''' <summary>
    ''' Strings have no Specified flag: Nothing leaves MsgId out, while an empty string writes an
    ''' empty MsgId element. To drop a value once set, assign Nothing rather than an empty string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="MsgId", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objMsgId As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property MsgId() As String
        Get
            Return Me.objMsgId
        End Get
        Set(ByVal value As String)
            ' No length or character check happens here. The serializer escapes characters such as
            ' ampersands and less-than signs when writing, and restores them when reading.
            Me.objMsgId = value
        End Set
    End Property

    
    ''' <summary>
    ''' Declared after MsgId, so AcctSvcrRef is written after it; reordering these declarations
    ''' changes element order in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="AcctSvcrRef", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objAcctSvcrRef As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property AcctSvcrRef() As String
        Get
            Return Me.objAcctSvcrRef
        End Get
        Set(ByVal value As String)
            Me.objAcctSvcrRef = value
        End Set
    End Property

    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="PmtInfId", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objPmtInfId As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property PmtInfId() As String
        Get
            Return Me.objPmtInfId
        End Get
        Set(ByVal value As String)
            Me.objPmtInfId = value
        End Set
    End Property

    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="InstrId", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objInstrId As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property InstrId() As String
        Get
            Return Me.objInstrId
        End Get
        Set(ByVal value As String)
            Me.objInstrId = value
        End Set
    End Property

    
    ''' <summary>
    ''' Same pass-through rule as MsgId: the value is written exactly as assigned, including leading
    ''' or trailing spaces.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="EndToEndId", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objEndToEndId As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property EndToEndId() As String
        Get
            Return Me.objEndToEndId
        End Get
        Set(ByVal value As String)
            Me.objEndToEndId = value
        End Set
    End Property

    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="TxId", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objTxId As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property TxId() As String
        Get
            Return Me.objTxId
        End Get
        Set(ByVal value As String)
            Me.objTxId = value
        End Set
    End Property

 
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="MndtId", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objMndtId As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property MndtId() As String
        Get
            Return Me.objMndtId
        End Get
        Set(ByVal value As String)
            Me.objMndtId = value
        End Set
    End Property

    
    ''' <summary>
    ''' Held as a string, so a cheque number keeps any leading zeros exactly as assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="ChqNb", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objChqNb As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property ChqNb() As String
        Get
            Return Me.objChqNb
        End Get
        Set(ByVal value As String)
            Me.objChqNb = value
        End Set
    End Property


    ''' <summary>
    ''' ClrSysRef follows the same Nothing-versus-empty rule as every other string member here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="ClrSysRef", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objClrSysRef As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property ClrSysRef() As String
        Get
            Return Me.objClrSysRef
        End Get
        Set(ByVal value As String)
            Me.objClrSysRef = value
        End Set
    End Property

   
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(ProprietaryReference1), ElementName:="Prtry", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objPrtry As ProprietaryReference1

    <Xml.Serialization.XmlIgnore()> _
    Public Property Prtry() As ProprietaryReference1
        Get
            ' Reading Prtry creates an empty ProprietaryReference1, so a Prtry element is then
            ' written even if no reference was given. Check objPrtry for Nothing to test presence.
            If (Me.objPrtry Is Nothing) Then
                Me.objPrtry = New ProprietaryReference1()
            End If
            Return Me.objPrtry
        End Get
        Set(ByVal value As ProprietaryReference1)
            ' Assigning Nothing removes Prtry from output until the getter is read again.
            Me.objPrtry = value
        End Set
    End Property
End Class
End Namespace
