Imports System
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace ebics_response
	
	''' <summary>
	''' XmlRoot gives no element name here, so the root element takes the class name, ebicsResponse.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute(  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class ebicsResponse
		
		Public header As ebicsResponseHeader
		
		Public body As ebicsResponseBody
		
		''' <summary>
		''' Version and Revision are attributes on the root and are held as text. Revision is
		''' positiveInteger in the schema but a String here, so no numeric conversion happens.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
		Public Version As String
		
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
		Public Revision As String
		
		''' <summary>
		''' Unknown attributes on the root are kept in AnyAttr instead of being dropped.
		''' </summary>
		<System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
		Public AnyAttr() As System.Xml.XmlAttribute
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class ebicsResponseHeader
		
		''' <summary>
		''' The brackets escape the VB keyword Static. The element is still named static.
		''' </summary>
		Public [static] As ResponseStaticHeaderType
		
		Public mutable As ResponseMutableHeaderType
		
		''' <summary>
		''' authenticate is initialised and defaulted to true, so XmlSerializer leaves it out while
		''' it is true and writes only authenticate="false". A missing attribute reads back as true.
		''' The same rule holds for every authenticate field in this file.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(),  _
		 System.ComponentModel.DefaultValueAttribute(true)>  _
		Public authenticate As Boolean = true
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class ResponseStaticHeaderType
		
		''' <summary>
		''' hexBinary encodes each byte as two hex characters and decodes them back on read. For
		''' example, a 16-byte TransactionID becomes 32 characters.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="hexBinary")>  _
		Public TransactionID() As Byte
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
		Public NumSegments As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class ebicsResponseBodyTimestampBankParameter
		
		<System.Xml.Serialization.XmlAttributeAttribute(),  _
		 System.ComponentModel.DefaultValueAttribute(true)>  _
		Public authenticate As Boolean = true
		
		''' <summary>
		''' Date text with no DataType is read and written as xs:dateTime.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute()>  _
		Public Value As Date
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class ebicsResponseBodyReturnCode
		
		<System.Xml.Serialization.XmlAttributeAttribute(),  _
		 System.ComponentModel.DefaultValueAttribute(true)>  _
		Public authenticate As Boolean = true
		
		<System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
		Public Value As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class DataTransferResponseTypeOrderData
		
		<System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
		Public AnyAttr() As System.Xml.XmlAttribute
		
		''' <summary>
		''' Only the base64 layer is undone on read. The resulting bytes are passed on as they are,
		''' with no further decoding in this class.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
		Public Value() As Byte
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class DataTransferResponseTypeSignatureData
		
		<System.Xml.Serialization.XmlAttributeAttribute(),  _
		 System.ComponentModel.DefaultValueAttribute(true)>  _
		Public authenticate As Boolean = true
		
		<System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
		Public Value() As Byte
	End Class
	
	''' <summary>
	''' XmlInclude lets a serializer for this base type recognise the EncryptionPubKeyDigest
	''' subclass.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(DataEncryptionInfoTypeEncryptionPubKeyDigest))>  _
	Public Class PubKeyDigestType
		
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
		Public Algorithm As String
		
		<System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
		Public Value() As Byte
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class DataEncryptionInfoTypeEncryptionPubKeyDigest
		Inherits PubKeyDigestType
		
		''' <summary>
		''' Adds a Version attribute to the inherited Algorithm attribute and base64 text.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
		Public Version As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(DataTransferResponseTypeDataEncryptionInfo))>  _
	Public Class DataEncryptionInfoType
		
		''' <summary>
		''' Declared with the subclass type, so the Version attribute is available on this element.
		''' </summary>
		Public EncryptionPubKeyDigest As DataEncryptionInfoTypeEncryptionPubKeyDigest
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
		Public TransactionKey() As Byte
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	''' <summary>
	''' Adds only the authenticate attribute. The inherited digest, transaction key and catch-all
	''' elements are written first.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class DataTransferResponseTypeDataEncryptionInfo
		Inherits DataEncryptionInfoType
		
		<System.Xml.Serialization.XmlAttributeAttribute(),  _
		 System.ComponentModel.DefaultValueAttribute(true)>  _
		Public authenticate As Boolean = true
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class DataTransferResponseType
		
		''' <summary>
		''' Each of these three parts is an object reference, and one left as Nothing writes no
		''' element.
		''' </summary>
		Public DataEncryptionInfo As DataTransferResponseTypeDataEncryptionInfo
		
		Public SignatureData As DataTransferResponseTypeSignatureData
		
		Public OrderData As DataTransferResponseTypeOrderData
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	''' <summary>
	''' The body carries DataTransfer, ReturnCode and TimestampBankParameter as child elements in
	''' declaration order. A Nothing member writes no element.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class ebicsResponseBody
		
		Public DataTransfer As DataTransferResponseType
		
		Public ReturnCode As ebicsResponseBodyReturnCode
		
		Public TimestampBankParameter As ebicsResponseBodyTimestampBankParameter
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class ResponseMutableHeaderTypeSegmentNumber
		
		''' <summary>
		''' lastSegment is left out while false and appears only as lastSegment="true". A missing
		''' attribute reads back as false.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(),  _
		 System.ComponentModel.DefaultValueAttribute(false)>  _
		Public lastSegment As Boolean = false
		
		''' <summary>
		''' The segment number is the element's text, kept as a String without numeric checks.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute(DataType:="positiveInteger")>  _
		Public Value As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class ResponseMutableHeaderType
		
		Public TransactionPhase As TransactionPhaseType
		
		Public SegmentNumber As ResponseMutableHeaderTypeSegmentNumber
		
		''' <summary>
		''' This ReturnCode is a plain token element in the header, separate from the body's
		''' ReturnCode class, which adds an authenticate attribute.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public ReturnCode As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
		Public ReportText As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HAAResponseOrderData",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HAAResponseOrderDataType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderTypes As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	''' <summary>
	''' The HCA, HIA and HSA request data classes share the same fields and differ only in their
	''' root element name.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HCARequestOrderData",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HCARequestOrderDataType
		
		Public AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType
		
		Public EncryptionPubKeyInfo As EncryptionPubKeyInfoType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public PartnerID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public UserID As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	''' <summary>
	''' XmlSerializer writes base-class members before derived ones, so AuthenticationVersion
	''' follows the inherited key element and catch-all content. The encryption and signature
	''' subclasses order their version element the same way.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class AuthenticationPubKeyInfoType
		Inherits PubKeyInfoType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public AuthenticationVersion As String
	End Class
	
	''' <summary>
	''' The three XmlInclude entries register each key-info subclass so a serializer for
	''' PubKeyInfoType can handle all of them.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(EncryptionPubKeyInfoType)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(SignaturePubKeyInfoType)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticationPubKeyInfoType))>  _
	Public Class PubKeyInfoType
		
		''' <summary>
		''' The runtime type of Item picks the element: PubKeyValueType writes PubKeyValue and
		''' X509DataType writes X509Data. On read, the element name picks the class. Any other type
		''' cannot be serialized.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("PubKeyValue", GetType(PubKeyValueType)),  _
		 System.Xml.Serialization.XmlElementAttribute("X509Data", GetType(X509DataType))>  _
		Public Item As Object
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class PubKeyValueType
		
		''' <summary>
		''' RSAKeyValue is a plain String element, so its text content is taken as it is.
		''' </summary>
		Public RSAKeyValue As String
		
		Public TimeStamp As Date
		
		''' <summary>
		''' TimeStamp is written only when this flag is True, and reading sets the flag when the
		''' element is present. This keeps an unset Date from being emitted.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public TimeStampSpecified As Boolean
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class X509DataType
		
		''' <summary>
		''' The certificate bytes are carried as base64 text in a single X509Certificate element.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
		Public X509Certificate() As Byte
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class EncryptionPubKeyInfoType
		Inherits PubKeyInfoType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public EncryptionVersion As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class SignaturePubKeyInfoType
		Inherits PubKeyInfoType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public SignatureVersion As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HIARequestOrderData",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HIARequestOrderDataType
		
		Public AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType
		
		Public EncryptionPubKeyInfo As EncryptionPubKeyInfoType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public PartnerID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public UserID As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HSARequestOrderData",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HSARequestOrderDataType
		
		Public AuthenticationPubKeyInfo As AuthenticationPubKeyInfoType
		
		Public EncryptionPubKeyInfo As EncryptionPubKeyInfoType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public PartnerID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public UserID As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HKDResponseOrderData",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HKDResponseOrderDataType
		
		Public PartnerInfo As PartnerInfoType
		
		''' <summary>
		''' Each UserInfo entry becomes a sibling UserInfo element after PartnerInfo.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("UserInfo")>  _
		Public UserInfo() As UserInfoType
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class PartnerInfoType
		
		Public AddressInfo As AddressInfoType
		
		Public BankInfo As BankInfoType
		
		''' <summary>
		''' AccountInfo and OrderInfo each repeat as sibling elements with no wrapper, in that
		''' order.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("AccountInfo")>  _
		Public AccountInfo() As PartnerInfoTypeAccountInfo
		
		<System.Xml.Serialization.XmlElementAttribute("OrderInfo")>  _
		Public OrderInfo() As AuthOrderInfoType
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class AddressInfoType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
		Public Name As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
		Public Street As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public PostCode As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
		Public City As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
		Public Region As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
		Public Country As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class BankInfoType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public HostID As String
		
		<System.Xml.Serialization.XmlElementAttribute("Parameter")>  _
		Public Parameter() As Parameter
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	''' <summary>
	''' This root has no explicit name, so it is Parameter. The class also appears nested in other
	''' classes through arrays of Parameter elements.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute(  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class Parameter
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public Name As String
		
		Public Value As ParameterValue
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class ParameterValue
		
		''' <summary>
		''' The brackets escape the VB keyword Type. The attribute is left out while the value
		''' equals "string" and written otherwise. For example, Type = "string" writes nothing,
		''' while Type = "int" writes Type="int", and a missing attribute reads back as "string".
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="NCName"),  _
		 System.ComponentModel.DefaultValueAttribute("string")>  _
		Public [Type] As String = "string"
		
		''' <summary>
		''' The parameter's value is the element's text, always held as a String whatever Type
		''' names.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute()>  _
		Public Value As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class PartnerInfoTypeAccountInfo
		Inherits AccountType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public UsageOrderTypes As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
		
		''' <summary>
		''' ID is written as an attribute of AccountInfo, not as a child element.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
		Public ID As String
	End Class
	
End Namespace
