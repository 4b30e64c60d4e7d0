Imports System.Xml.Serialization

Namespace Ebics_H005_ebicsResponse

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")>  _
    Public Class ResponseMutableHeaderType

        Private transactionPhaseField As TransactionPhaseType

        Private segmentNumberField As ResponseMutableHeaderTypeSegmentNumber

        Private orderIDField As String

        Private returnCodeField As String

        Private reportTextField As String

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property TransactionPhase() As TransactionPhaseType
            Get
                Return Me.transactionPhaseField
            End Get
            Set(ByVal value As TransactionPhaseType)
                Me.transactionPhaseField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SegmentNumber() As ResponseMutableHeaderTypeSegmentNumber
            Get
                Return Me.segmentNumberField
            End Get
            Set(ByVal value As ResponseMutableHeaderTypeSegmentNumber)
                Me.segmentNumberField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property ReturnCode() As String
            Get
                Return Me.returnCodeField
            End Get
            Set(ByVal value As String)
                Me.returnCodeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property ReportText() As String
            Get
                Return Me.reportTextField
            End Get
            Set(ByVal value As String)
                Me.reportTextField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:org:ebics:H005")>  _
    Public Class ebicsResponseBody

        Private dataTransferField As DataTransferResponseType

        Private returnCodeField As ebicsResponseBodyReturnCode

        Private timestampBankParameterField As ebicsResponseBodyTimestampBankParameter

        '''<remarks/>
        Public Property DataTransfer() As DataTransferResponseType
            Get
                Return Me.dataTransferField
            End Get
            Set(ByVal value As DataTransferResponseType)
                Me.dataTransferField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ReturnCode() As ebicsResponseBodyReturnCode
            Get
                Return Me.returnCodeField
            End Get
            Set(ByVal value As ebicsResponseBodyReturnCode)
                Me.returnCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TimestampBankParameter() As ebicsResponseBodyTimestampBankParameter
            Get
                Return Me.timestampBankParameterField
            End Get
            Set(ByVal value As ebicsResponseBodyTimestampBankParameter)
                Me.timestampBankParameterField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")>  _
    Public Class DataTransferResponseType

        Private dataEncryptionInfoField As DataTransferResponseTypeDataEncryptionInfo

        Private signatureDataField As DataTransferResponseTypeSignatureData

        Private orderDataField As DataTransferResponseTypeOrderData

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property DataEncryptionInfo() As DataTransferResponseTypeDataEncryptionInfo
            Get
                Return Me.dataEncryptionInfoField
            End Get
            Set(ByVal value As DataTransferResponseTypeDataEncryptionInfo)
                Me.dataEncryptionInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SignatureData() As DataTransferResponseTypeSignatureData
            Get
                Return Me.signatureDataField
            End Get
            Set(ByVal value As DataTransferResponseTypeSignatureData)
                Me.signatureDataField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OrderData() As DataTransferResponseTypeOrderData
            Get
                Return Me.orderDataField
            End Get
            Set(ByVal value As DataTransferResponseTypeOrderData)
                Me.orderDataField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:org:ebics:H005")>  _
    Public Class DataTransferResponseTypeDataEncryptionInfo
        Inherits DataEncryptionInfoType

        Private authenticateField As Boolean

        Public Sub New()
            MyBase.New()
            Me.authenticateField = true
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property authenticate() As Boolean
            Get
                Return Me.authenticateField
            End Get
            Set(ByVal value As Boolean)
                Me.authenticateField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:org:ebics:H005")>  _
    Public Class DataEncryptionInfoType

        Private encryptionPubKeyDigestField As DataEncryptionInfoTypeEncryptionPubKeyDigest

        Private transactionKeyField() As Byte

        Private anyField() As System.Xml.XmlElement

        '''<remarks/>
        Public Property EncryptionPubKeyDigest() As DataEncryptionInfoTypeEncryptionPubKeyDigest
            Get
                Return Me.encryptionPubKeyDigestField
            End Get
            Set(ByVal value As DataEncryptionInfoTypeEncryptionPubKeyDigest)
                Me.encryptionPubKeyDigestField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property TransactionKey() As Byte()
            Get
                Return Me.transactionKeyField
            End Get
            Set(ByVal value As Byte())
                Me.transactionKeyField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Property Any() As System.Xml.XmlElement()
            Get
                Return Me.anyField
            End Get
            Set(ByVal value As System.Xml.XmlElement())
                Me.anyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:org:ebics:H005")>  _
    Public Class DataEncryptionInfoTypeEncryptionPubKeyDigest
        Inherits PubKeyDigestType

        Private versionField As String

        Public Sub New()
            MyBase.New()
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As String)
                Me.versionField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:org:ebics:H005")>  _
    Public Class ebicsResponseBodyReturnCode

        Private authenticateField As Boolean

        Private valueField As String

        Public Sub New()
            MyBase.New()
            Me.authenticateField = true
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property authenticate() As Boolean
            Get
                Return Me.authenticateField
            End Get
            Set(ByVal value As Boolean)
                Me.authenticateField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.1432"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:org:ebics:H005")>  _
    Public Class ebicsResponseBodyTimestampBankParameter

        Private authenticateField As Boolean

        Private valueField As Date

        Public Sub New()
            MyBase.New()
            Me.authenticateField = true
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property authenticate() As Boolean
            Get
                Return Me.authenticateField
            End Get
            Set(ByVal value As Boolean)
                Me.authenticateField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Date)
                Me.valueField = value
            End Set
        End Property
    End Class

End Namespace
