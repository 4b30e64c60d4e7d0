' Describes where the remittance details of a camt.053.001.02 entry are delivered, for
' XmlSerializer: an identifier, a delivery method, an electronic address and a postal name and
' address. String members are written whenever they are not Nothing. The enum method is written
' only when its Specified flag is True. The postal address appears once its property has been
' read.
Imports System.Xml
Imports System.Xml.Serialization


Namespace camt_053_001_02
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="RemittanceLocation2", Namespace:= _
    "urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class RemittanceLocation2


       
    ''' <summary>
    ''' Strings need no flag: Nothing omits RmtId, while an empty string still writes an empty RmtId
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="RmtId", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objRmtId As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property RmtId() As String
        Get
            Return Me.objRmtId
        End Get
        Set(ByVal value As String)
            Me.objRmtId = value
        End Set
    End Property

    
    ''' <summary>
    ''' A new instance holds the enum's default value but writes no RmtLctnMtd until the setter runs
    ''' or the element is read from XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="RmtLctnMtd", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objRmtLctnMtd As RemittanceLocationMethod2Code

    <Xml.Serialization.XmlIgnore()> _
    Public Property RmtLctnMtd() As RemittanceLocationMethod2Code
        Get
            Return Me.objRmtLctnMtd
        End Get
        Set(ByVal value As RemittanceLocationMethod2Code)
            Me.objRmtLctnMtd = value
            ' Only this setter raises the flag in the class; assigning objRmtLctnMtd directly does
            ' not.
            objRmtLctnMtdSpecified = True
        End Set
    End Property

    
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objRmtLctnMtdSpecified As Boolean

    
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="RmtLctnElctrncAdr", Form:=Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objRmtLctnElctrncAdr As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property RmtLctnElctrncAdr() As String
        Get
            Return Me.objRmtLctnElctrncAdr
        End Get
        Set(ByVal value As String)
            ' The value is stored and written verbatim. No address format is checked here; the
            ' serializer only escapes XML special characters.
            Me.objRmtLctnElctrncAdr = value
        End Set
    End Property

   
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(NameAndAddress10), ElementName:="RmtLctnPstlAdr", Form:=Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="urn:iso:std:iso:20022:tech:xsd:camt.053.001.02"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objRmtLctnPstlAdr As NameAndAddress10

    <Xml.Serialization.XmlIgnore()> _
    Public Property RmtLctnPstlAdr() As NameAndAddress10
        Get
            ' Reading RmtLctnPstlAdr on an instance without one makes an empty NameAndAddress10,
            ' and so an empty RmtLctnPstlAdr element.
            If (Me.objRmtLctnPstlAdr Is Nothing) Then
                Me.objRmtLctnPstlAdr = New NameAndAddress10()
            End If
            Return Me.objRmtLctnPstlAdr
        End Get
        Set(ByVal value As NameAndAddress10)
            Me.objRmtLctnPstlAdr = value
        End Set
    End Property
End Class
End Namespace
