' Maps the Suite Entreprise XML configuration file onto an object tree for XmlSerializer.
' CONFIG_SE is the root and holds PROFILS entries. Each PROFILS holds EBICS_Config entries, each
' of those holds SERVER entries, each SERVER holds CONF_CERT entries, and each CONF_CERT holds
' NAME_CERT and VALUE_CERT entries. Each level keeps its XML data in public obj-prefixed fields,
' which the serializer reads and writes, and wraps them in XmlIgnore properties whose list getters
' create empty lists when unset. CONFIG_SE.Deserialize loads the file into the shared GConfigXMLSe
' object, and profile lookup and deletion then work on that object's PROFILS list.
Imports System.Xml
Imports System.Xml.Xsl
Imports System.Xml.XPath
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.IO
Imports System.Runtime.InteropServices

#Region "Gestion du fichier XML des utilisateurs"

#Region "Collections"

''' <summary>
''' Typed wrapper over ArrayList for NAME_CERT items. The typed Add, Insert, Remove and indexer give
''' callers NAME_CERT types, but ArrayList's Object-typed members stay reachable. An item of another
''' type added that way makes the Item getter throw InvalidCastException when read. Every collection
''' class below repeats this pattern.
''' </summary>
<System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class NAME_CERTCollection
    Inherits ArrayList

    ''' <summary>
    ''' Returns the same object it stored, so a caller can add an item and fill it in one
    ''' expression.
    ''' </summary>
    Public Overloads Function Add(ByVal obj As NAME_CERT) As NAME_CERT

        MyBase.Add(obj)
        Return obj

    End Function

    ''' <summary>
    ''' Creates an item with default field values, appends it through the typed Add and returns it
    ''' for the caller to fill in.
    ''' </summary>
    Public Overloads Function Add() As NAME_CERT

        Return Me.Add(New NAME_CERT)

    End Function

    ''' <summary>
    ''' Index may range from 0 to Count; ArrayList throws ArgumentOutOfRangeException outside that
    ''' range. Items at or after index shift up by one.
    ''' </summary>
    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As NAME_CERT)

        MyBase.Insert(index, obj)

    End Sub

    ''' <summary>
    ''' Removes only the first element equal to obj. Equality is by reference, since NAME_CERT does
    ''' not override Equals. An object not in the list is ignored.
    ''' </summary>
    Public Overloads Sub Remove(ByVal obj As NAME_CERT)

        MyBase.Remove(obj)

    End Sub

    ''' <summary>
    ''' The cast back to NAME_CERT is what gives readers a typed list. The typed indexer also tells
    ''' XmlSerializer which item type the list holds.
    ''' </summary>
    Default Public Overloads Property Item(ByVal index As Integer) As NAME_CERT

        Get

            Return CType(MyBase.Item(index), NAME_CERT)

        End Get

        Set(ByVal value As NAME_CERT)

            MyBase.Item(index) = value

        End Set

    End Property

End Class

''' <summary>
''' Holds the VALUE_CERT items read from the repeated VALUE_CERT elements of a CONF_CERT.
''' </summary>
<System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class VALUE_CERTCollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal obj As VALUE_CERT) As VALUE_CERT

        MyBase.Add(obj)
        Return obj

    End Function

    Public Overloads Function Add() As VALUE_CERT

        Return Me.Add(New VALUE_CERT)

    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As VALUE_CERT)

        MyBase.Insert(index, obj)

    End Sub

    Public Overloads Sub Remove(ByVal obj As VALUE_CERT)

        MyBase.Remove(obj)

    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As VALUE_CERT

        Get

            Return CType(MyBase.Item(index), VALUE_CERT)

        End Get

        Set(ByVal value As VALUE_CERT)

            MyBase.Item(index) = value

        End Set

    End Property

End Class

''' <summary>
''' Holds the PROFILS entries of CONFIG_SE; RecupIndexProfils and DeleteProfil search it by NOM.
''' </summary>
<System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class PROFILSCollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal obj As PROFILS) As PROFILS

        MyBase.Add(obj)
        Return obj

    End Function

    Public Overloads Function Add() As PROFILS

        Return Me.Add(New PROFILS)

    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As PROFILS)

        MyBase.Insert(index, obj)

    End Sub

    Public Overloads Sub Remove(ByVal obj As PROFILS)

        MyBase.Remove(obj)

    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As PROFILS

        Get

            Return CType(MyBase.Item(index), PROFILS)

        End Get

        Set(ByVal value As PROFILS)

            MyBase.Item(index) = value

        End Set

    End Property

End Class

''' <summary>
''' Holds the CONF_CERT entries of a SERVER.
''' </summary>
<System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class CONF_CERTCollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal obj As CONF_CERT) As CONF_CERT

        MyBase.Add(obj)
        Return obj

    End Function

    Public Overloads Function Add() As CONF_CERT

        Return Me.Add(New CONF_CERT)

    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As CONF_CERT)

        MyBase.Insert(index, obj)

    End Sub

    Public Overloads Sub Remove(ByVal obj As CONF_CERT)

        MyBase.Remove(obj)

    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As CONF_CERT

        Get

            Return CType(MyBase.Item(index), CONF_CERT)

        End Get

        Set(ByVal value As CONF_CERT)

            MyBase.Item(index) = value

        End Set

    End Property

End Class

''' <summary>
''' Holds the EBICS_Config entries of a PROFILS.
''' </summary>
<System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class EBICS_ConfigCollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal obj As EBICS_Config) As EBICS_Config

        MyBase.Add(obj)
        Return obj

    End Function

    Public Overloads Function Add() As EBICS_Config

        Return Me.Add(New EBICS_Config)

    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As EBICS_Config)

        MyBase.Insert(index, obj)

    End Sub

    Public Overloads Sub Remove(ByVal obj As EBICS_Config)

        MyBase.Remove(obj)

    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As EBICS_Config

        Get

            Return CType(MyBase.Item(index), EBICS_Config)

        End Get

        Set(ByVal value As EBICS_Config)

            MyBase.Item(index) = value

        End Set

    End Property

End Class

''' <summary>
''' Typed list for SOCIETE_COMPTE items, built on the same ArrayList pattern.
''' </summary>
<System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class SOCIETE_COMPTECollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal obj As SOCIETE_COMPTE) As SOCIETE_COMPTE

        MyBase.Add(obj)
        Return obj

    End Function

    Public Overloads Function Add() As SOCIETE_COMPTE

        Return Me.Add(New SOCIETE_COMPTE)

    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As SOCIETE_COMPTE)

        MyBase.Insert(index, obj)

    End Sub

    Public Overloads Sub Remove(ByVal obj As SOCIETE_COMPTE)

        MyBase.Remove(obj)

    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As SOCIETE_COMPTE

        Get

            Return CType(MyBase.Item(index), SOCIETE_COMPTE)

        End Get

        Set(ByVal value As SOCIETE_COMPTE)

            MyBase.Item(index) = value

        End Set

    End Property

End Class

''' <summary>
''' Typed list of CONFIG_SE objects, built on the same pattern; each item is a whole configuration
''' root.
''' </summary>
<System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class CONFIG_SECollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal obj As CONFIG_SE) As CONFIG_SE

        MyBase.Add(obj)
        Return obj

    End Function

    Public Overloads Function Add() As CONFIG_SE

        Return Me.Add(New CONFIG_SE)

    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As CONFIG_SE)

        MyBase.Insert(index, obj)

    End Sub

    Public Overloads Sub Remove(ByVal obj As CONFIG_SE)

        MyBase.Remove(obj)

    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As CONFIG_SE

        Get

            Return CType(MyBase.Item(index), CONFIG_SE)

        End Get

        Set(ByVal value As CONFIG_SE)

            MyBase.Item(index) = value

        End Set

    End Property

End Class

''' <summary>
''' Holds the AUTORISATIONS entries of a PROFILS.
''' </summary>
<System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class AUTORISATIONSCollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal obj As AUTORISATIONS) As AUTORISATIONS

        MyBase.Add(obj)
        Return obj

    End Function

    Public Overloads Function Add() As AUTORISATIONS

        Return Me.Add(New AUTORISATIONS)

    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As AUTORISATIONS)

        MyBase.Insert(index, obj)

    End Sub

    Public Overloads Sub Remove(ByVal obj As AUTORISATIONS)

        MyBase.Remove(obj)

    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As AUTORISATIONS

        Get

            Return CType(MyBase.Item(index), AUTORISATIONS)

        End Get

        Set(ByVal value As AUTORISATIONS)

            MyBase.Item(index) = value

        End Set

    End Property

End Class

''' <summary>
''' Holds the SERVER entries of an EBICS_Config, which forwards its own list-like members to this
''' list.
''' </summary>
<System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class SERVERCollection
    Inherits ArrayList

    Public Overloads Function Add(ByVal obj As SERVER) As SERVER

        MyBase.Add(obj)
        Return obj

    End Function

    Public Overloads Function Add() As SERVER

        Return Me.Add(New SERVER)

    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As SERVER)

        MyBase.Insert(index, obj)

    End Sub

    Public Overloads Sub Remove(ByVal obj As SERVER)

        MyBase.Remove(obj)

    End Sub

    Default Public Overloads Property Item(ByVal index As Integer) As SERVER

        Get

            Return CType(MyBase.Item(index), SERVER)

        End Get

        Set(ByVal value As SERVER)

            MyBase.Item(index) = value

        End Set

    End Property

End Class

#End Region

#Region "Classe de configuration"
''' <summary>
''' Classe d'accès au fichier de configuration et aux fonctionnalités dépendantes du fichier de configuration
''' </summary>
<System.SerializableAttribute(), XmlRoot([ElementName]:="CONFIG_SE", IsNullable:=False)> Public Class CONFIG_SE

#Region "Declaration des libellés du fichier XML"
    ''' <summary>
    ''' Cached object for getInstance. Deserialize does not touch it and writes its result to
    ''' GConfigXMLSe instead, so the two can hold different configurations.
    ''' </summary>
    Private Shared instance As CONFIG_SE
    ''' <summary>
    ''' Path of the file to load, by default Config.XML in the application folder. XmlIgnore keeps
    ''' it out of the file, so a freshly deserialized object starts with this default until
    ''' Deserialize copies the earlier path back.
    ''' </summary>
    <XmlIgnore()> Public FichierConfig As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Config.XML")

    ''' <summary>
    ''' XmlSerializer reads and writes these public fields, each as a child element with the given
    ''' name. The matching properties below are XmlIgnore wrappers, so renaming an element means
    ''' changing ElementName here, not the property. An element absent from the file leaves its
    ''' field Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([ElementName]:="NUM_SERIE", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objNUM_SERIE As String
    <System.Xml.Serialization.XmlElementAttribute([ElementName]:="GESTION_DES_PROFILS", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objGESTION_DES_PROFILS As String
    <System.Xml.Serialization.XmlElementAttribute([ElementName]:="ID_UTILISATEUR", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objID_UTILISATEUR As String
    <System.Xml.Serialization.XmlElementAttribute([ElementName]:="PARAMETRAGE_PAR_ADMINISTRATEUR", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objPARAMETRAGE_PAR_ADMINISTRATEUR As String
    <System.Xml.Serialization.XmlElementAttribute([ElementName]:="PARTAGE_CONFIG", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objPARTAGE_CONFIG As String
    <System.Xml.Serialization.XmlElementAttribute([ElementName]:="CONFIG_PATH", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objCONFIG_PATH As String
    <System.Xml.Serialization.XmlElementAttribute([ElementName]:="SECURISER_CONFIG", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objSECURISER_CONFIG As String
    <System.Xml.Serialization.XmlElementAttribute([ElementName]:="TRANSMISSION_PARAMETRER_PAR_ADMINISTRATEUR", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objTRANSMISSION_PARAMETRER_PAR_ADMINISTRATEUR As String
    <System.Xml.Serialization.XmlElementAttribute([ElementName]:="CLE", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objCLE As String
    ''' <summary>
    ''' XmlElement on a list writes each PROFILS as a repeated sibling directly under CONFIG_SE,
    ''' with no wrapper element. The GetType argument gives the serializer the item type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(PROFILS), [ElementName]:="PROFILS", IsNullable:=False), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objPROFILSCollection As PROFILSCollection

#End Region

#Region "Declaration des proprietes"

    ''' <summary>
    ''' Pass-through properties: reading or writing one is the same as using its obj field, with no
    ''' check or conversion.
    ''' </summary>
    <XmlIgnore()> Public Property NUM_SERIE() As String
        Get
            Return Me.objNUM_SERIE
        End Get

        Set(ByVal Value As String)
            Me.objNUM_SERIE = Value
        End Set

    End Property


    <XmlIgnore()> Public Property GESTION_DES_PROFILS() As String
        Get
            Return Me.objGESTION_DES_PROFILS
        End Get

        Set(ByVal Value As String)
            Me.objGESTION_DES_PROFILS = Value
        End Set

    End Property


    <XmlIgnore()> Public Property ID_UTILISATEUR() As String
        Get
            Return Me.objID_UTILISATEUR
        End Get

        Set(ByVal Value As String)
            Me.objID_UTILISATEUR = Value
        End Set

    End Property


    <XmlIgnore()> Public Property PARAMETRAGE_PAR_ADMINISTRATEUR() As String
        Get
            Return Me.objPARAMETRAGE_PAR_ADMINISTRATEUR
        End Get

        Set(ByVal Value As String)
            Me.objPARAMETRAGE_PAR_ADMINISTRATEUR = Value
        End Set

    End Property


    <XmlIgnore()> Public Property PARTAGE_CONFIG() As String
        Get
            Return Me.objPARTAGE_CONFIG
        End Get

        Set(ByVal Value As String)
            Me.objPARTAGE_CONFIG = Value
        End Set

    End Property


    <XmlIgnore()> Public Property CONFIG_PATH() As String
        Get
            Return Me.objCONFIG_PATH
        End Get

        Set(ByVal Value As String)
            Me.objCONFIG_PATH = Value
        End Set

    End Property


    <XmlIgnore()> Public Property SECURISER_CONFIG() As String
        Get
            Return Me.objSECURISER_CONFIG
        End Get

        Set(ByVal Value As String)
            Me.objSECURISER_CONFIG = Value
        End Set

    End Property


    <XmlIgnore()> Public Property TRANSMISSION_PARAMETRER_PAR_ADMINISTRATEUR() As String
        Get
            Return Me.objTRANSMISSION_PARAMETRER_PAR_ADMINISTRATEUR
        End Get

        Set(ByVal Value As String)
            Me.objTRANSMISSION_PARAMETRER_PAR_ADMINISTRATEUR = Value
        End Set

    End Property


    <XmlIgnore()> Public Property CLE() As String
        Get
            Return Me.objCLE
        End Get

        Set(ByVal Value As String)
            Me.objCLE = Value
        End Set

    End Property


    ''' <summary>
    ''' Never returns Nothing, because an unset list is replaced by an empty one on first read, so
    ''' loops over it never meet Nothing. Until that read the field stays Nothing, and no PROFILS
    ''' element would be written.
    ''' </summary>
    <XmlIgnore()> Public Property PROFILSCollection() As PROFILSCollection
        Get
            If objPROFILSCollection Is Nothing Then objPROFILSCollection = New PROFILSCollection

            Return Me.objPROFILSCollection
        End Get

        Set(ByVal Value As PROFILSCollection)
            Me.objPROFILSCollection = Value
        End Set

    End Property


#End Region

#Region "Methodes statiques"

    ''' <summary>
    ''' Creates the cached CONFIG_SE on the first call and returns that same object afterwards. It
    ''' is not filled from disk here, so apart from FichierConfig its fields start empty.
    ''' </summary>
    Public Shared Function getInstance() As CONFIG_SE
        If IsNothing(instance) = True Then
            instance = New CONFIG_SE
        End If
        Return instance
    End Function

    ''' <summary>
    ''' Désérialisation du fichier XML de configuration
    ''' </summary>
    ''' <param name="strfichierXMLSource">Chemin d'accès du fichier XML de configuration, si la valeur Nothing est spécifiée, utilise le chemin d'accès indiqué dans la propriété FichierConfig de l'instance courante.</param>
    Public Function Deserialize(Optional ByVal strfichierXMLSource As String = Nothing, Optional ByVal blnControlHashingPP As Boolean = True) As Boolean

        Dim Serializer As System.Xml.Serialization.XmlSerializer = Nothing
        Dim myFileStream As System.IO.FileStream = Nothing
        Dim myXmlReader As System.Xml.XmlTextReader = Nothing
        ' The current GConfigXMLSe supplies both the default source path and the FichierConfig to
        ' carry over. It must already be set, because this line runs before the Try block and a
        ' Nothing object would throw unhandled.
        Dim CheminComplet As String = GConfigXMLSe.FichierConfig

        Try

            ' In Visual Basic a string compared with Nothing also matches "", so both Nothing and
            ' an empty path fall back to the configured file.
            If strfichierXMLSource = Nothing Then
                strfichierXMLSource = CheminComplet
            End If

            ' Built from the runtime type of Me, which for a plain CONFIG_SE expects the CONFIG_SE
            ' root element declared by XmlRoot.
            Serializer = New System.Xml.Serialization.XmlSerializer(Me.GetType())
            '-- On ouvre le fichier XML
            myFileStream = New System.IO.FileStream(strfichierXMLSource, IO.FileMode.Open, FileAccess.Read)
            '-- on lit le fichier et on crée un objet a partir du XML
            myXmlReader = New System.Xml.XmlTextReader(myFileStream)
            ' With no resolver, the reader does not fetch external DTDs or entities that the file
            ' refers to.
            myXmlReader.XmlResolver = Nothing
            ' The result replaces the shared GConfigXMLSe object and the fields of Me are not
            ' changed, so callers must read GConfigXMLSe afterwards. A different root element or
            ' malformed XML throws, and the Catch below handles it.
            GConfigXMLSe = CType(Serializer.Deserialize(myXmlReader), CONFIG_SE)

            ' The new object received the default FichierConfig from its field initializer.
            ' Copying the earlier path back keeps a custom file location across reloads instead of
            ' reverting to the application folder.
            If CheminComplet <> Nothing Then

                GConfigXMLSe.FichierConfig = CheminComplet

            End If


            Return True

        Catch ex As Exception

            ' Any failure, from a missing file to invalid XML, is logged and shown. GConfigXMLSe
            ' stays as it was, since the assignment above never took place.
            Call TurboDLL.GestionLogs.Ecrit_Log_Exception("Une erreur est intervenue lors de la lecture du fichier de configuration de la Suite Entreprise  : " & ControlChars.NewLine _
                    & ControlChars.Tab & strfichierXMLSource _
                    & ControlChars.NewLine & "Détails : " & ex.Message)

            DevExpress.XtraEditors.XtraMessageBox.Show(GDefautLookAndFeel, "Une erreur est intervenue lors de la lecture du fichier de configuration de la Suite Entreprise  : " _
                                & ControlChars.NewLine & ControlChars.Tab & strfichierXMLSource _
                                & ControlChars.NewLine & "Détails : " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        Finally

            ' The stream may still be Nothing if opening the file failed. Closing it releases the
            ' file whether loading worked or not.
            If Not myFileStream Is Nothing Then
                myFileStream.Close()
            End If
        End Try


    End Function ' Deserialize


    ''' <summary>
    ''' Indique l'index de l'utilisateur passé en paramètre dans la collection des utilisateurs
    ''' </summary>
    Public Function RecupIndexProfils(ByVal strNomUtilisateur As String) As Integer

        ' Returns the position of the first profile whose NOM equals the given name, or -1 when no
        ' profile matches or the list is empty. Example: with NOM values A, B, B, the name "B"
        ' gives 1.
        If Not IsNothing(Me.PROFILSCollection) Then
            Dim profils As PROFILS
            For Each profils In Me.PROFILSCollection
                If profils.NOM = strNomUtilisateur Then
                    ' IndexOf finds this same object by reference, so it returns the index of the
                    ' first match.
                    Return Me.PROFILSCollection.IndexOf(profils)
                End If
            Next
        End If

        Return -1

    End Function

    ''' <summary>
    ''' Supprime un profil dans le fichier XML de configuration. Aucun contrôle n'est effectué
    ''' </summary>
    Public Sub DeleteProfil(ByVal strNomProfilASupprimer As String)

        ' Works on the shared GConfigXMLSe list rather than on Me, and removes every profile with
        ' that name, not only the first.
        If Not IsNothing(GConfigXMLSe.PROFILSCollection) Then
            Dim profils As PROFILS
            ' Walking from the end keeps the indexes of unvisited items valid after RemoveAt.
            ' Example: names A, B, A with "A" remove index 2 and then index 0, leaving B. A
            ' forward loop would skip the item that slides into a removed slot.
            For intIndex As Integer = GConfigXMLSe.PROFILSCollection.Count - 1 To 0 Step -1
                profils = GConfigXMLSe.PROFILSCollection.Item(intIndex)
                If profils.NOM = strNomProfilASupprimer Then
                    GConfigXMLSe.PROFILSCollection.RemoveAt(intIndex)
                End If
            Next
        End If

    End Sub

#End Region

End Class

''' <summary>
''' Holds the children of one PROFILS element: string settings, a Boolean flag, one
''' LISTE_SOCIETES_COMPTES object, and EBICS_Config and AUTORISATIONS lists.
''' </summary>
<SerializableAttribute(), XmlTypeAttribute(TypeName:="PROFILS")> Public Class PROFILS


#Region "Declaration des libellés du fichier XML"

    ''' <summary>
    ''' Most settings are stored as raw strings with no parsing, so the code that reads them decides
    ''' what each value means.
    ''' </summary>
    <XmlElementAttribute([ElementName]:="NOM", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objNOM As String
    <XmlElementAttribute([ElementName]:="PASSWORD", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objPASSWORD As String
    <XmlElementAttribute([ElementName]:="DROITS_ADMINISTRATEUR", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objDROITS_ADMINISTRATEUR As String
    <XmlElementAttribute([ElementName]:="DROITS_MANAGER_RISQUE", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objDROITS_MANAGER_RISQUE As String
    <XmlElementAttribute([ElementName]:="INTERDIRE_GESTION_CLIENT", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objINTERDIRE_GESTION_CLIENT As String
    <XmlElementAttribute([ElementName]:="CHEMINDONNEES", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objCHEMINDONNEES As String
    <XmlElementAttribute([ElementName]:="CHEMINAFB", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objCHEMINAFB As String
    <XmlElementAttribute([ElementName]:="CHEMINREMISES", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objCHEMINREMISES As String
    <XmlElementAttribute([ElementName]:="SOCIETE_DEFAUT", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objSOCIETE_DEFAUT As String
    ''' <summary>
    ''' DataType boolean makes the serializer write true or false and reject other text on read. An
    ''' absent element leaves the field False.
    ''' </summary>
    <XmlElementAttribute([ElementName]:="RESTREINDRE_SOCIETES_COMPTES", IsNullable:=False, DataType:="boolean"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objRESTREINDRE_SOCIETES_COMPTES As Boolean
    ''' <summary>
    ''' A single nested object, not a list. The property below creates an empty one when it is read
    ''' while unset.
    ''' </summary>
    <XmlElementAttribute(GetType(LISTE_SOCIETES_COMPTES), [ElementName]:="LISTE_SOCIETES_COMPTES", IsNullable:=False), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objLISTE_SOCIETES_COMPTES As LISTE_SOCIETES_COMPTES
    ''' <summary>
    ''' Repeated EBICS_Config and AUTORISATIONS elements sit directly under PROFILS, and each list
    ''' is filled from every matching sibling.
    ''' </summary>
    <XmlElementAttribute(GetType(EBICS_Config), [ElementName]:="EBICS_Config", IsNullable:=False), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objEBICS_ConfigCollection As EBICS_ConfigCollection
    <XmlElementAttribute(GetType(AUTORISATIONS), [ElementName]:="AUTORISATIONS", IsNullable:=False), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objAUTORISATIONSCollection As AUTORISATIONSCollection

    ''' <summary>
    ''' These properties mirror the fields above one for one and add no checks.
    ''' </summary>
    <XmlIgnore()> Public Property NOM() As String
        Get
            Return Me.objNOM
        End Get

        Set(ByVal Value As String)
            Me.objNOM = Value
        End Set

    End Property

    <XmlIgnore()> Public Property PASSWORD() As String
        Get
            Return Me.objPASSWORD
        End Get

        Set(ByVal Value As String)
            Me.objPASSWORD = Value
        End Set

    End Property

    <XmlIgnore()> Public Property DROITS_ADMINISTRATEUR() As String
        Get
            Return Me.objDROITS_ADMINISTRATEUR
        End Get

        Set(ByVal Value As String)
            Me.objDROITS_ADMINISTRATEUR = Value
        End Set

    End Property

    <XmlIgnore()> Public Property DROITS_MANAGER_RISQUE() As String
        Get
            Return Me.objDROITS_MANAGER_RISQUE
        End Get

        Set(ByVal Value As String)
            Me.objDROITS_MANAGER_RISQUE = Value
        End Set

    End Property

    <XmlIgnore()> Public Property INTERDIRE_GESTION_CLIENT() As String
        Get
            Return Me.objINTERDIRE_GESTION_CLIENT
        End Get

        Set(ByVal Value As String)
            Me.objINTERDIRE_GESTION_CLIENT = Value
        End Set

    End Property

    <XmlIgnore()> Public Property CHEMINDONNEES() As String
        Get
            Return Me.objCHEMINDONNEES
        End Get

        Set(ByVal Value As String)
            Me.objCHEMINDONNEES = Value
        End Set

    End Property

    <XmlIgnore()> Public Property CHEMINAFB() As String
        Get
            Return Me.objCHEMINAFB
        End Get

        Set(ByVal Value As String)
            Me.objCHEMINAFB = Value
        End Set

    End Property

    <XmlIgnore()> Public Property CHEMINREMISES() As String
        Get
            Return Me.objCHEMINREMISES
        End Get

        Set(ByVal Value As String)
            Me.objCHEMINREMISES = Value
        End Set

    End Property

    <XmlIgnore()> Public Property SOCIETE_DEFAUT() As String
        Get
            Return Me.objSOCIETE_DEFAUT
        End Get

        Set(ByVal Value As String)
            Me.objSOCIETE_DEFAUT = Value
        End Set

    End Property

    <XmlIgnore()> Public Property RESTREINDRE_SOCIETES_COMPTES() As Boolean
        Get
            Return Me.objRESTREINDRE_SOCIETES_COMPTES
        End Get

        Set(ByVal Value As Boolean)
            Me.objRESTREINDRE_SOCIETES_COMPTES = Value
        End Set

    End Property

    <XmlIgnore()> Public Property LISTE_SOCIETES_COMPTES() As LISTE_SOCIETES_COMPTES
        Get
            ' Same create-on-read rule as the lists: callers never get Nothing. After one read the
            ' field is set, so the element is included whenever the profile is serialized.
            If objLISTE_SOCIETES_COMPTES Is Nothing Then objLISTE_SOCIETES_COMPTES = New LISTE_SOCIETES_COMPTES
            Return Me.objLISTE_SOCIETES_COMPTES
        End Get

        Set(ByVal Value As LISTE_SOCIETES_COMPTES)
            Me.objLISTE_SOCIETES_COMPTES = Value
        End Set

    End Property

    <XmlIgnore()> Public Property EBICS_ConfigCollection() As EBICS_ConfigCollection
        Get
            If objEBICS_ConfigCollection Is Nothing Then objEBICS_ConfigCollection = New EBICS_ConfigCollection
            Return Me.objEBICS_ConfigCollection
        End Get

        Set(ByVal Value As EBICS_ConfigCollection)
            Me.objEBICS_ConfigCollection = Value
        End Set

    End Property

    <XmlIgnore()> Public Property AUTORISATIONSCollection() As AUTORISATIONSCollection
        Get
            If objAUTORISATIONSCollection Is Nothing Then objAUTORISATIONSCollection = New AUTORISATIONSCollection
            Return Me.objAUTORISATIONSCollection
        End Get

        Set(ByVal Value As AUTORISATIONSCollection)
            Me.objAUTORISATIONSCollection = Value
        End Set

    End Property
#End Region

#Region "Déclaration de propriétés personnalisées"

    ''' <summary>
    ''' Unlike the obj fields, these public properties have no XmlIgnore. The serializer therefore
    ''' also reads and writes them, as elements named after the properties.
    ''' </summary>
    Private _SQL_SERVER_CONNECTION_STRING As String
    Public Property SQL_SERVER_CONNECTION_STRING() As String
        Get
            Return Me._SQL_SERVER_CONNECTION_STRING
        End Get
        Set(ByVal Value As String)
            Me._SQL_SERVER_CONNECTION_STRING = Value
        End Set
    End Property

    Private _SQL_SERVER_LISTE_BDD As String
    Public Property SQL_SERVER_LISTE_BDD() As String
        Get
            Return Me._SQL_SERVER_LISTE_BDD
        End Get
        Set(ByVal Value As String)
            Me._SQL_SERVER_LISTE_BDD = Value
        End Set

    End Property
#End Region

End Class

''' <summary>
''' Holds the SERVER list of one EBICS_Config element. The forwarding members below let callers use
''' the object itself as that list.
''' </summary>
<SerializableAttribute(), XmlTypeAttribute(TypeName:="EBICS_Config")> Public Class EBICS_Config


#Region "Declaration des libellés du fichier XML"

    ''' <summary>
    ''' Each SERVER child element becomes one item, with no wrapper element around them.
    ''' </summary>
    <XmlElementAttribute(GetType(SERVER), [ElementName]:="SERVER", IsNullable:=False), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objSERVERCollection As SERVERCollection

#End Region

#Region "Declaration des proprietes"

    <XmlIgnore()> Public Property SERVERCollection() As SERVERCollection
        Get
            If objSERVERCollection Is Nothing Then objSERVERCollection = New SERVERCollection

            Return Me.objSERVERCollection
        End Get

        Set(ByVal Value As SERVERCollection)
            Me.objSERVERCollection = Value
        End Set

    End Property

#End Region

#Region "Declaration des methodes proxy"

    ''' <summary>
    ''' DispId -4 is the COM identifier for a collection's enumerator. The method also lets a Visual
    ''' Basic For Each walk the servers directly on an EBICS_Config.
    ''' </summary>
    <DispId(-4)> _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return Me.SERVERCollection.GetEnumerator()
    End Function

    ''' <summary>
    ''' Returns the stored server, as the list's typed Add does.
    ''' </summary>
    Public Overloads Function Add(ByVal obj As SERVER) As SERVER
        Return Me.SERVERCollection.Add(obj)
    End Function

    ''' <summary>
    ''' Read-only forwarder. An index outside 0 to Count-1 throws ArgumentOutOfRangeException from
    ''' ArrayList.
    ''' </summary>
    <XmlIgnore()> Default Public ReadOnly Property Item(ByVal index As Integer) As SERVER
        Get
            Return CType(Me.SERVERCollection.Item(index), SERVER)
        End Get
    End Property

    <XmlIgnore()> Public ReadOnly Property Count() As Integer
        Get
            Return Me.SERVERCollection.Count
        End Get
    End Property

    ''' <summary>
    ''' Empties the list in place, so any caller holding SERVERCollection sees it emptied too.
    ''' </summary>
    Public Sub Clear()

        Me.SERVERCollection.Clear()

    End Sub

    ''' <summary>
    ''' Reads the item at index first, then removes it by object and returns it. If the same SERVER
    ''' object appears more than once, the first occurrence is the one removed.
    ''' </summary>
    Public Overloads Function Remove(ByVal index As Integer) As SERVER

        Dim objSERVER As SERVER = CType(Me.SERVERCollection.Item(index), SERVER)

        Remove = objSERVER
        Me.SERVERCollection.Remove(objSERVER)

    End Function

    ''' <summary>
    ''' A non-SERVER argument makes the cast throw InvalidCastException. Nothing passes the cast and
    ''' removes the first Nothing entry, if the list has one.
    ''' </summary>
    Public Overloads Sub Remove(ByVal obj As Object)
        Me.SERVERCollection.Remove(CType(obj, SERVER))
    End Sub

#End Region

End Class

''' <summary>
''' One SERVER element, holding a server name and its CONF_CERT list.
''' </summary>
<SerializableAttribute(), XmlTypeAttribute(TypeName:="SERVER")> Public Class SERVER


#Region "Declaration des libellés du fichier XML"

    <XmlElementAttribute([ElementName]:="NOM_SERVEUR", IsNullable:=False, DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objNOM_SERVEUR As String
    <XmlElementAttribute(GetType(CONF_CERT), [ElementName]:="CONF_CERT", IsNullable:=False), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objCONF_CERTCollection As CONF_CERTCollection

#End Region

#Region "Declaration des proprietes"

    <XmlIgnore()> Public Property NOM_SERVEUR() As String
        Get
            Return Me.objNOM_SERVEUR
        End Get

        Set(ByVal Value As String)
            Me.objNOM_SERVEUR = Value
        End Set

    End Property

    <XmlIgnore()> Public Property CONF_CERTCollection() As CONF_CERTCollection
        Get
            If objCONF_CERTCollection Is Nothing Then objCONF_CERTCollection = New CONF_CERTCollection

            Return Me.objCONF_CERTCollection
        End Get

        Set(ByVal Value As CONF_CERTCollection)
            Me.objCONF_CERTCollection = Value
        End Set

    End Property

#End Region

End Class

''' <summary>
''' One CONF_CERT element with separate NAME_CERT and VALUE_CERT lists. Nothing in this class links
''' an item of one list to an item of the other.
''' </summary>
<SerializableAttribute(), XmlTypeAttribute(TypeName:="CONF_CERT")> Public Class CONF_CERT


#Region "Declaration des libellés du fichier XML"

    ''' <summary>
    ''' IsNullable True writes a Nothing item as an element marked xsi:nil and reads it back as
    ''' Nothing, so the typed indexer may return Nothing.
    ''' </summary>
    <XmlElementAttribute(GetType(NAME_CERT), [ElementName]:="NAME_CERT", IsNullable:=True), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objNAME_CERTCollection As NAME_CERTCollection
    <XmlElementAttribute(GetType(VALUE_CERT), [ElementName]:="VALUE_CERT", IsNullable:=True), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objVALUE_CERTCollection As VALUE_CERTCollection

#End Region


#Region "Declaration des proprietes"

    <XmlIgnore()> Public Property NAME_CERTCollection() As NAME_CERTCollection
        Get
            If objNAME_CERTCollection Is Nothing Then objNAME_CERTCollection = New NAME_CERTCollection

            Return Me.objNAME_CERTCollection
        End Get

        Set(ByVal Value As NAME_CERTCollection)
            Me.objNAME_CERTCollection = Value
        End Set

    End Property

    <XmlIgnore()> Public Property VALUE_CERTCollection() As VALUE_CERTCollection
        Get
            If objVALUE_CERTCollection Is Nothing Then objVALUE_CERTCollection = New VALUE_CERTCollection

            Return Me.objVALUE_CERTCollection
        End Get

        Set(ByVal Value As VALUE_CERTCollection)
            Me.objVALUE_CERTCollection = Value
        End Set

    End Property

#End Region

End Class

''' <summary>
''' Holds the text content of one NAME_CERT element.
''' </summary>
<SerializableAttribute(), XmlTypeAttribute(TypeName:="NAME_CERT")> Public Class NAME_CERT


#Region "Declaration des libellés du fichier XML"

    ''' <summary>
    ''' XmlText maps the element's inner text to this field instead of to a child element, so the
    ''' text between the NAME_CERT tags becomes Value.
    ''' </summary>
    <XmlTextAttribute(DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objValue As String

#End Region

#Region "Declaration des proprietes"

    <XmlIgnore()> Public Property Value() As String
        Get
            Return Me.objValue
        End Get

        Set(ByVal Value As String)
            Me.objValue = Value
        End Set

    End Property

#End Region

End Class

#End Region

#End Region
