Imports System
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace ebics_request_simplifie
	
	''' <summary>
	''' Numeric XSD types such as positiveInteger are held in String fields here and throughout the
	''' file, so the text passes through unchanged on read and write and no numeric conversion takes
	''' place. OrderDataSize="0012" therefore round-trips as "0012".
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVUOrderDetailsType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderType As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
		Public OrderDataSize As String
		
		Public SigningInfo As HVUSigningInfoType
		
		''' <summary>
		''' A named XmlElementAttribute on an array writes each entry as a sibling SignerInfo
		''' element with no wrapping element. A Nothing array writes no SignerInfo at all.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("SignerInfo")>  _
		Public SignerInfo() As SignerInfoType
		
		Public OriginatorInfo As HVUOriginatorInfoType
		
		''' <summary>
		''' XmlAnyElement collects every child element that no other member matches. Unknown content
		''' survives a read and is written back out after the known elements.
		''' </summary>
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVUSigningInfoType
		
		''' <summary>
		''' This Boolean has no default and no Specified flag, so the attribute is always written,
		''' as false when never set.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public readyToBeSigned As Boolean
		
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
		Public NumSigRequired As String
		
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
		Public NumSigDone As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVUOriginatorInfoType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public PartnerID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public UserID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
		Public Name As String
		
		''' <summary>
		''' Date with no DataType maps to xs:dateTime. The value is always written, and an unset
		''' field emits DateTime.MinValue rather than being left out.
		''' </summary>
		Public Timestamp As Date
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	''' <summary>
	''' IsNullable:=false means a Nothing root is never written as an element marked xsi:nil.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HVZResponseOrderData",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HVZResponseOrderDataType
		
		<System.Xml.Serialization.XmlElementAttribute("OrderDetails")>  _
		Public OrderDetails() As HVZOrderDetailsType
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVZOrderDetailsType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderType As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderID As String
		
		''' <summary>
		''' base64Binary turns the byte array into base64 text and back. For example, 3 bytes become
		''' 4 characters.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
		Public DataDigest() As Byte
		
		''' <summary>
		''' Plain Boolean elements are always emitted, as false when never set.
		''' </summary>
		Public OrderDataAvailable As Boolean
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
		Public OrderDataSize As String
		
		Public OrderDetailsAvailable As Boolean
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
		Public TotalOrders As String
		
		Public TotalAmount As Decimal
		
		''' <summary>
		''' XmlSerializer pairs this flag with TotalAmount. The element is written only when the
		''' flag is True, and reading sets it to True when the element is present. With TotalAmount
		''' = 0 and the flag False, nothing is written. With the flag True, a TotalAmount element
		''' holding 0 is written.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public TotalAmountSpecified As Boolean
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public Currency As String
		
		Public FirstOrderInfo As HVZOrderDetailsTypeFirstOrderInfo
		
		Public SigningInfo As HVUSigningInfoType
		
		<System.Xml.Serialization.XmlElementAttribute("SignerInfo")>  _
		Public SignerInfo() As SignerInfoType
		
		Public OriginatorInfo As HVUOriginatorInfoType
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVZOrderDetailsTypeFirstOrderInfo
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
		Public OrderPartyInfo As String
		
		Public AccountInfo As HVZOrderDetailsTypeFirstOrderInfoAccountInfo
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfo
		
		''' <summary>
		''' Each entry's runtime type picks its element name: an AccountNumber instance is written
		''' as AccountNumber and a NationalAccountNumber instance as NationalAccountNumber. On read,
		''' the element name picks the class. Items1 works the same way for the bank code choices.
		''' An entry of any other type cannot be serialized.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber)),  _
		 System.Xml.Serialization.XmlElementAttribute("NationalAccountNumber", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber))>  _
		Public Items() As Object
		
		<System.Xml.Serialization.XmlElementAttribute("NationalBankCode", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalBankCode)),  _
		 System.Xml.Serialization.XmlElementAttribute("BankCode", GetType(HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode))>  _
		Public Items1() As Object
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoAccountNumber
		
		''' <summary>
		''' With DefaultValue(false) and an initializer of false, the attribute is left out whenever
		''' the field is false and appears only as international="true". A missing attribute reads
		''' back as false.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(),  _
		 System.ComponentModel.DefaultValueAttribute(false)>  _
		Public international As Boolean = false
		
		''' <summary>
		''' XmlText makes Value the element's text content, alongside the international attribute.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
		Public Value As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalAccountNumber
		
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
		Public format As String
		
		<System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")>  _
		Public Value As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoNationalBankCode
		
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
		Public format As String
		
		<System.Xml.Serialization.XmlTextAttribute(DataType:="normalizedString")>  _
		Public Value As String
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVZOrderDetailsTypeFirstOrderInfoAccountInfoBankCode
		
		<System.Xml.Serialization.XmlAttributeAttribute(),  _
		 System.ComponentModel.DefaultValueAttribute(false)>  _
		Public international As Boolean = false
		
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
		Public Prefix As String
		
		<System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
		Public Value As String
	End Class
	
	''' <summary>
	''' The root element is named BankSignatureData, not after the class, so a serializer built for
	''' this class expects that name.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("BankSignatureData",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class BankSignatureDataSigBookType
		
		Public OrderSignature As BankSignatureDataSigBookTypeOrderSignature
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class BankSignatureDataSigBookTypeOrderSignature
		
		''' <summary>
		''' The signature is the base64 text content of OrderSignature, decoded into bytes on read.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
		Public Value() As Byte
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("UserSignatureData",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class UserSignatureDataSigBookType
		
		''' <summary>
		''' Each array entry becomes one OrderSignature element carrying its own PartnerID attribute
		''' and base64 text.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("OrderSignature")>  _
		Public OrderSignature() As UserSignatureDataSigBookTypeOrderSignature
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class UserSignatureDataSigBookTypeOrderSignature
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public PartnerID As String
		
		<System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
		Public Value() As Byte
	End Class
	
	''' <summary>
	''' HVD, HVE and HVS order params share the same fields and differ only in root element name, so
	''' the class chosen for the serializer decides which root is written or accepted.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HVDOrderParams",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HVDOrderParamsType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public PartnerID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderType As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderID As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HVEOrderParams",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HVEOrderParamsType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public PartnerID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderType As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderID As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HVSOrderParams",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HVSOrderParamsType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public PartnerID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderType As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderID As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HVTOrderParams",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HVTOrderParamsType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public PartnerID As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderType As String
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderID As String
		
		''' <summary>
		''' The field is declared with the subclass type, so it is written as a plain OrderFlags
		''' element whose attributes come from HVTOrderFlagsType.
		''' </summary>
		Public OrderFlags As HVTOrderParamsTypeOrderFlags
		
		<System.Xml.Serialization.XmlElementAttribute("Parameter")>  _
		Public Parameter() As Parameter
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	''' <summary>
	''' Adds no members of its own and takes every flag attribute from its base class.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class HVTOrderParamsTypeOrderFlags
		Inherits HVTOrderFlagsType
	End Class
	
	''' <summary>
	''' XmlInclude registers the subclass, so a serializer built for this base type also recognises
	''' the subclass.
	''' </summary>
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(HVTOrderParamsTypeOrderFlags))>  _
	Public Class HVTOrderFlagsType
		
		<System.Xml.Serialization.XmlAttributeAttribute(),  _
		 System.ComponentModel.DefaultValueAttribute(false)>  _
		Public completeOrderData As Boolean = false
		
		''' <summary>
		''' DefaultValue compares strings, so the attribute is omitted only when the text equals
		''' "100" exactly. "100" writes nothing and reads back as "100" through the initializer,
		''' while "0100" differs and is written.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger"),  _
		 System.ComponentModel.DefaultValueAttribute("100")>  _
		Public fetchLimit As String = "100"
		
		''' <summary>
		''' fetchOffset follows the same rule: "0" is left out, and any other text is written as is.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger"),  _
		 System.ComponentModel.DefaultValueAttribute("0")>  _
		Public fetchOffset As String = "0"
		
		''' <summary>
		''' Collects attributes that no declared member matches, so unknown attributes on OrderFlags
		''' are kept across a round trip.
		''' </summary>
		<System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
		Public AnyAttr() As System.Xml.XmlAttribute
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HVUOrderParams",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HVUOrderParamsType
		
		''' <summary>
		''' OrderTypes is a single token-typed element held as one String.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderTypes As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("HVZOrderParams",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class HVZOrderParamsType
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
		Public OrderTypes As String
		
		<System.Xml.Serialization.XmlAnyElementAttribute()>  _
		Public Any() As System.Xml.XmlElement
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("StandardOrderParams",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class StandardOrderParamsType
		
		''' <summary>
		''' DateRange is an object reference. When it is Nothing, no DateRange element is written.
		''' </summary>
		Public DateRange As StandardOrderParamsTypeDateRange
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  )>  _
	Public Class StandardOrderParamsTypeDateRange
		
		''' <summary>
		''' DataType "date" writes only the date part, so any time of day in the value is dropped on
		''' output. A Date cannot be Nothing, so Start and End are always written.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Start As Date
		
		''' <summary>
		''' The brackets escape the VB keyword End. The XML element is still named End.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public [End] As Date
	End Class
	
	<System.Xml.Serialization.XmlTypeAttribute(  Namespace:="http://www.ebics.org/H002"  ),  _
	 System.Xml.Serialization.XmlRootAttribute("GenericOrderParams",  Namespace:="http://www.ebics.org/H002"  , IsNullable:=false)>  _
	Public Class GenericOrderParamsType
		
		''' <summary>
		''' Each Parameter entry becomes a sibling Parameter element directly under
		''' GenericOrderParams.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Parameter")>  _
		Public Parameter() As Parameter
	End Class
	
End Namespace
