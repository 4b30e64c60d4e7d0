Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices

Partial Public Module Communication

    ''' <summary>
    ''' Typed wrapper over ArrayList for the files of a Liste_Fichier. GetEnumerator is typed so
    ''' that callers enumerating it get Fichier items.
    ''' </summary>
    <System.SerializableAttribute(), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public Class FichierCollection
        Inherits ArrayList

        ''' <summary>
        ''' Returns the Fichier it was given, which lets Liste_Fichier.Add pass the same object back
        ''' to its caller.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As Fichier) As Fichier
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As Fichier
            Get
                ' The cast throws if an item that is not a Fichier was stored through the untyped
                ' members still inherited from ArrayList.
                Return CType(MyBase.Item(index), Fichier)
            End Get
            Set(ByVal value As Fichier)
                MyBase.Item(index) = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows takes effect only when the variable's static type is FichierCollection; Cast
        ''' converts lazily, so a wrong item fails only when enumeration reaches it.
        ''' </summary>
        Public Shadows Function GetEnumerator() As IEnumerator(Of Fichier)
            Return Me.Cast(Of Fichier)().GetEnumerator()
        End Function

    End Class

    ''' <summary>
    ''' A list of files exchanged through an XML file (Files_To_Sign.XML, Scenario_Fichier.XML,
    ''' Scenario_SEPAmail.XML).
    ''' </summary>
    <System.SerializableAttribute(), XmlRoot([ElementName]:="Liste_Fichier", IsNullable:=False)> Public Class Liste_Fichier

        ''' <summary>
        ''' XmlSerializer reads and writes this public field directly, one Fichier element per item
        ''' placed straight under Liste_Fichier with no wrapper element; the property below is
        ''' marked XmlIgnore, so the field is the only serialized form.
        ''' </summary>
        <XmlElementAttribute(GetType(Fichier), [ElementName]:="Fichier", IsNullable:=False), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objFichierCollection As FichierCollection

        <XmlIgnore()> Public Property FichierCollection() As FichierCollection
            Get
                ' Lazy creation means the property never returns Nothing, even after deserializing
                ' a list with no Fichier element or after the setter was given Nothing.
                If objFichierCollection Is Nothing Then objFichierCollection = New FichierCollection
                Return Me.objFichierCollection
            End Get
            Set(ByVal Value As FichierCollection)
                Me.objFichierCollection = Value
            End Set
        End Property

        ''' <summary>
        ''' DispId -4 is the COM enumerator id, so COM clients can walk the list with For Each.
        ''' </summary>
        <DispId(-4)>
        Public Function GetEnumerator() As System.Collections.IEnumerator
            ' The typed enumerator of FichierCollection is handed back through the non-generic
            ' IEnumerator it also implements.
            Return Me.FichierCollection.GetEnumerator()
        End Function

        Public Overloads Function Add(ByVal obj As Fichier) As Fichier
            Return Me.FichierCollection.Add(obj)
        End Function

        ''' <summary>
        ''' Reading the count also creates the empty collection when none existed yet.
        ''' </summary>
        <XmlIgnore()> Public ReadOnly Property Count() As Integer
            Get
                Return Me.FichierCollection.Count
            End Get
        End Property

    End Class

    ''' <summary>
    ''' One file of a Liste_Fichier: its path as text, with the hash to sign and its signature.
    ''' </summary>
    <SerializableAttribute(), XmlTypeAttribute(TypeName:="Fichier")> Public Class Fichier

        ''' <summary>
        ''' HashFichier and Signature become attributes of the Fichier element and objValue its text
        ''' content; a field left as Nothing produces no attribute.
        ''' </summary>
        <XmlAttributeAttribute(AttributeName:="HashFichier", DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objHashFichier As String
        <XmlAttributeAttribute(AttributeName:="Signature", DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objSignature As String
        <XmlTextAttribute(DataType:="string"), EditorBrowsableAttribute(EditorBrowsableState.Advanced)> Public objValue As String

        ''' <summary>
        ''' XmlSerializer needs this parameterless constructor to rebuild each Fichier.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal Value As String)
            Me.objValue = Value
        End Sub

        ''' <summary>
        ''' The properties are XmlIgnore so each value is serialized once, through its field.
        ''' </summary>
        <XmlIgnore()> Public Property Value() As String
            Get
                Return Me.objValue
            End Get
            Set(ByVal Value As String)
                Me.objValue = Value
            End Set
        End Property

        <XmlIgnore()> Public Property HashFichier() As String
            Get
                Return Me.objHashFichier
            End Get
            Set(ByVal Value As String)
                Me.objHashFichier = Value
            End Set
        End Property

        <XmlIgnore()> Public Property Signature() As String
            Get
                Return Me.objSignature
            End Get
            Set(ByVal Value As String)
                Me.objSignature = Value
            End Set
        End Property

    End Class

End Module
