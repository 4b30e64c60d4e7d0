' Defines XML-mapped data classes: a text-only VALUE_CERT, a list of SOCIETE_COMPTE code pairs, a
' single SOC_CODE/DOS_CODE pair, and a set of string-valued ACCES_ fields. Each class keeps its
' data in public obj-prefixed fields that carry the XmlSerializer mapping. The matching properties
' are marked XmlIgnore, so each value is written only once. LISTE_SOCIETES_COMPTES also builds
' comma-separated code lists, but it reads them from a profile in the global GConfigXMLSe rather
' than from its own items. GConfigXMLSe must therefore be loaded before those helpers are called.
Option Explicit On

''' <summary>
''' Maps to an element named VALUE_CERT whose content is plain text rather than child elements.
''' </summary>
<Serializable()>
<System.Xml.Serialization.XmlType(TypeName:="VALUE_CERT")>
Public Class VALUE_CERT
    ''' <summary>
    ''' XmlText puts this field's value directly inside the VALUE_CERT element as its text.
    ''' </summary>
    <System.Xml.Serialization.XmlText(DataType:="string")>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public objValue As String

    <System.Xml.Serialization.XmlIgnore()>
    Public Property Value() As String
        Get
            Return objValue
        End Get
        Set(ByVal Value As String)
            objValue = Value
        End Set
    End Property

    ''' <summary>
    ''' A public parameterless constructor is required for XmlSerializer to create this class while
    ''' reading XML.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' On the XML side, each item of this list is written as a SOCIETE_COMPTE child directly under this
''' element, with no extra wrapper around the items.
''' </summary>
<Serializable()> _
<System.Xml.Serialization.XmlType(TypeName:="LISTE_SOCIETES_COMPTES")> _
Public Class LISTE_SOCIETES_COMPTES

    <System.Xml.Serialization.XmlElement(GetType(SOCIETE_COMPTE), ElementName:="SOCIETE_COMPTE", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objSOCIETE_COMPTECollection As SOCIETE_COMPTECollection

    ''' <summary>
    ''' Same COM enumerator marker as in NewDataSet, so COM clients can iterate the pairs with For
    ''' Each.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(-4)> _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return Me.SOCIETE_COMPTECollection.GetEnumerator
    End Function

    Public Function Add(ByVal obj As SOCIETE_COMPTE) As SOCIETE_COMPTE
        Return Me.SOCIETE_COMPTECollection.Add(obj)
    End Function

    <System.Xml.Serialization.XmlIgnore()> _
    Default Public ReadOnly Property Item(ByVal index As Integer) As SOCIETE_COMPTE
        Get
            Return Me.SOCIETE_COMPTECollection.Item(index)
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.SOCIETE_COMPTECollection.Count
        End Get
    End Property

    Public Sub Clear()
        Me.SOCIETE_COMPTECollection.Clear()
    End Sub

    ''' <summary>
    ''' Position lookup goes through the collection's default member, then the found item is removed
    ''' by reference and returned.
    ''' </summary>
    Public Function Remove(ByVal index As Integer) As SOCIETE_COMPTE
        Dim value As SOCIETE_COMPTE = Me.SOCIETE_COMPTECollection(index)
        Remove = value
        Me.SOCIETE_COMPTECollection.Remove(value)
    End Function

    Public Sub Remove(ByVal obj As Object)
        Me.SOCIETE_COMPTECollection.Remove(CType(obj, SOCIETE_COMPTE))
    End Sub

    ''' <summary>
    ''' Joins the DOS_CODE of every pair in the chosen profile, separated by commas with no trailing
    ''' comma; for example, codes 01, 02 and 03 give "01,02,03", and an empty list gives an empty
    ''' string.
    ''' </summary>
    Public Function RecupListeComptesAvecVirgules(Optional ByVal intIndexProfilPP As Int32 = -1, Optional ByVal strNomUtilisateurPP As String = Nothing) As String
        ' Starting from an empty string makes every early exit return "" rather than Nothing.
        RecupListeComptesAvecVirgules = ""

        'Init
        Dim intIndexProfil As Integer = intIndexProfilPP
        Dim intCountSoc As Integer = 0

        'Verif existence profil
        If intIndexProfil = -1 AndAlso strNomUtilisateurPP <> Nothing Then
            intIndexProfil = GConfigXMLSe.RecupIndexProfils(strNomUtilisateurPP)
        ElseIf intIndexProfil = -1 AndAlso strNomUtilisateurPP = Nothing Then
            ' With neither an index nor a name, no profile can be chosen, so the result stays
            ' empty.
            Exit Function
        End If

        'Parcours des sociétés du profil et récupération des codes
        Dim objEnum As IEnumerator = GConfigXMLSe.PROFILSCollection(intIndexProfil).LISTE_SOCIETES_COMPTES.SOCIETE_COMPTECollection.GetEnumerator
        While objEnum.MoveNext()
            Dim objScPe As SOCIETE_COMPTE = objEnum.Current
            intCountSoc = intCountSoc + 1
            ' The running count is compared with the total on each pass, and only the last item,
            ' where they match, is appended without a comma. With two items, pass one gives "A,"
            ' and pass two gives "A,B".
            If intCountSoc <> GConfigXMLSe.PROFILSCollection(intIndexProfil).LISTE_SOCIETES_COMPTES.SOCIETE_COMPTECollection.Count Then
                RecupListeComptesAvecVirgules = RecupListeComptesAvecVirgules & objScPe.DOS_CODE & ","
            Else
                RecupListeComptesAvecVirgules = RecupListeComptesAvecVirgules & objScPe.DOS_CODE
            End If
        End While
    End Function

    ''' <summary>
    ''' Same steps as RecupListeComptesAvecVirgules, but joins SOC_CODE instead of DOS_CODE; for
    ''' codes S1 and S2 the result is "S1,S2".
    ''' </summary>
    Public Function RecupListeSocietesAvecVirgules(Optional ByVal intIndexProfilPP As Int32 = -1, Optional ByVal strNomUtilisateurPP As String = Nothing) As String
        RecupListeSocietesAvecVirgules = ""

        'Init
        Dim intIndexProfil As Integer = intIndexProfilPP
        Dim intCountSoc As Integer = 0

        'Verif existence profil
        If intIndexProfil = -1 AndAlso strNomUtilisateurPP <> Nothing Then
            intIndexProfil = GConfigXMLSe.RecupIndexProfils(strNomUtilisateurPP)
        ElseIf intIndexProfil = -1 AndAlso strNomUtilisateurPP = Nothing Then
            Exit Function
        End If

        'Parcours des sociétés du profil et récupération des codes de société
        Dim objEnum As IEnumerator = GConfigXMLSe.PROFILSCollection(intIndexProfil).LISTE_SOCIETES_COMPTES.SOCIETE_COMPTECollection.GetEnumerator
        While objEnum.MoveNext()
            Dim objScPe As SOCIETE_COMPTE = objEnum.Current
            intCountSoc = intCountSoc + 1
            ' Every code gets a comma after it except the one whose position equals the item
            ' count.
            If intCountSoc <> GConfigXMLSe.PROFILSCollection(intIndexProfil).LISTE_SOCIETES_COMPTES.SOCIETE_COMPTECollection.Count Then
                RecupListeSocietesAvecVirgules = RecupListeSocietesAvecVirgules & objScPe.SOC_CODE & ","
            Else
                RecupListeSocietesAvecVirgules = RecupListeSocietesAvecVirgules & objScPe.SOC_CODE
            End If
        End While
    End Function

    ''' <summary>
    ''' Ignored by the serializer, this is the typed way into objSOCIETE_COMPTECollection; it
    ''' creates an empty collection on first read, so the delegating members never see Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property SOCIETE_COMPTECollection() As SOCIETE_COMPTECollection
        Get
            If Me.objSOCIETE_COMPTECollection Is Nothing Then
                Me.objSOCIETE_COMPTECollection = New SOCIETE_COMPTECollection
            End If
            Return Me.objSOCIETE_COMPTECollection
        End Get
        Set(ByVal Value As SOCIETE_COMPTECollection)
            ' Setting Nothing is allowed; the next read replaces it with a new empty collection.
            Me.objSOCIETE_COMPTECollection = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

End Class

''' <summary>
''' Holds one SOC_CODE and one DOS_CODE, each serialized as its own child element.
''' </summary>
<Serializable()> _
<System.Xml.Serialization.XmlType(TypeName:="SOCIETE_COMPTE")> _
Public Class SOCIETE_COMPTE

    ''' <summary>
    ''' Non-nullable string element: a Nothing value is left out of the XML instead of being written
    ''' as a nil element.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="SOC_CODE", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objSOC_CODE As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property SOC_CODE() As String
        Get
            Return objSOC_CODE
        End Get
        Set(ByVal Value As String)
            objSOC_CODE = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="DOS_CODE", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objDOS_CODE As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property DOS_CODE() As String
        Get
            Return objDOS_CODE
        End Get
        Set(ByVal Value As String)
            objDOS_CODE = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Every field here is stored and serialized as a string, so the stored text passes through without
''' any type conversion.
''' </summary>
<Serializable()> _
<System.Xml.Serialization.XmlType(TypeName:="AUTORISATIONS")> _
Public Class AUTORISATIONS

    ''' <summary>
    ''' Each ACCES_ field below follows the same pattern: a non-nullable string element named like
    ''' the field without its obj prefix, read and written through a property the serializer
    ''' ignores.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_PORT", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_PORT As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_PORT() As String
        Get
            Return objACCES_PORT
        End Get
        Set(ByVal Value As String)
            objACCES_PORT = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_VIR", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_VIR As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_VIR() As String
        Get
            Return objACCES_VIR
        End Get
        Set(ByVal Value As String)
            objACCES_VIR = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_VIREUR", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_VIREUR As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_VIREUR() As String
        Get
            Return objACCES_VIREUR
        End Get
        Set(ByVal Value As String)
            objACCES_VIREUR = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_PREL", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_PREL As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_PREL() As String
        Get
            Return objACCES_PREL
        End Get
        Set(ByVal Value As String)
            objACCES_PREL = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_REL", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_REL As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_REL() As String
        Get
            Return objACCES_REL
        End Get
        Set(ByVal Value As String)
            objACCES_REL = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_TRANS", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_TRANS As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_TRANS() As String
        Get
            Return objACCES_TRANS
        End Get
        Set(ByVal Value As String)
            objACCES_TRANS = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_SOC", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_SOC As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_SOC() As String
        Get
            Return objACCES_SOC
        End Get
        Set(ByVal Value As String)
            objACCES_SOC = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_VIRINT", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_VIRINT As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_VIRINT() As String
        Get
            Return objACCES_VIRINT
        End Get
        Set(ByVal Value As String)
            objACCES_VIRINT = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_OPESWIFT", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_OPESWIFT As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_OPESWIFT() As String
        Get
            Return objACCES_OPESWIFT
        End Get
        Set(ByVal Value As String)
            objACCES_OPESWIFT = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_SCT", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_SCT As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_SCT() As String
        Get
            Return objACCES_SCT
        End Get
        Set(ByVal Value As String)
            objACCES_SCT = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the other ACCES_ fields, this one is left out of the output when it is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="ACCES_SDD", IsNullable:=False, DataType:="string")> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public objACCES_SDD As String

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ACCES_SDD() As String
        Get
            Return objACCES_SDD
        End Get
        Set(ByVal Value As String)
            objACCES_SDD = Value
        End Set
    End Property

    ''' <summary>
    ''' Fields start as Nothing, so each property returns Nothing until it is set or filled from
    ''' XML.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
End Class
