' Declares the EBICS enums for the request model, each tagged with XmlTypeAttribute so that its
' type belongs to the EBICS XML namespace. Item is the only member with an XmlEnumAttribute. Every
' other member is written by XmlSerializer as its own name, so renaming a member changes the XML.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace ebics_request_simplifie

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum AccountHolderRoleType
        Originator
        Recipient
        Presenter
        Other
    End Enum

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum AccountNumberRoleType
        Originator
        Recipient
        Charges
        Other
    End Enum

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum AuthorisationLevelType
        E
        A
        B
        T
    End Enum

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum BankCodeRoleType
        Originator
        Recipient
        Correspondent
        Other
    End Enum

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum HVTOrderInfoTypeDescriptionType
        Purpose
        Details
        Comment
    End Enum

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002", IncludeInSchema:=False)> _
    Public Enum ItemChoiceType
        ''' <summary>
        ''' IncludeInSchema False keeps this type out of generated schemas. Its members mirror
        ''' element names, and the text ##any: on Item stands for an element from any namespace.
        ''' </summary>
        <XmlEnumAttribute("##any:")> Item
        Nonce
        SystemID
        Timestamp
        BankPubKeyDigests
        UserID
        PartnerID
        NumSegments
        OrderDetails
        TransactionID
        SecurityMedium
        Product
    End Enum

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum OrderAttributeType
        ''' <summary>
        ''' Ordinals follow the listing, from OZHNN at 0 to DZHNN at 2.
        ''' </summary>
        OZHNN
        UZHNN
        DZHNN
    End Enum

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum TransactionPhaseType
        Initialisation
        Transfer
        Receipt
    End Enum

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum TransferType
        ''' <summary>
        ''' Upload is ordinal 0, so a transfer type that is never set reads as Upload.
        ''' </summary>
        Upload
        Download
    End Enum

End Namespace
