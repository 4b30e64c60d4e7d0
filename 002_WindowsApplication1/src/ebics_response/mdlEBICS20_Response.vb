' Declares seven EBICS enums for the response model as separate .NET types, using the same XML
' namespace, names and member order as their request counterparts. No member has an
' XmlEnumAttribute, so each one serializes as its own name.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace ebics_response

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

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum TransactionPhaseType
        ''' <summary>
        ''' Initialisation is ordinal 0, so a phase that is never set reads as Initialisation;
        ''' Transfer is 1 and Receipt is 2.
        ''' </summary>
        Initialisation
        Transfer
        Receipt
    End Enum

    <XmlTypeAttribute([Namespace]:="http://www.ebics.org/H002")> _
    Public Enum TransferType
        Upload
        Download
    End Enum

End Namespace
