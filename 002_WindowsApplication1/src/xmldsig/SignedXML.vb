' Defines XmlSerializer classes for XML Signature elements, together with ArrayList subclasses
' that hold their repeated children with typed accessors. Each element class keeps its serialized
' state in public Obj_ fields, while same-named properties marked XmlIgnore wrap those fields, so
' each value is serialized only once. Getters for child objects and collections create an empty
' instance on first read. MakeSchemaCompliant methods walk the tree through those getters and call
' the children's own MakeSchemaCompliant, so calling it on a root object creates the children it
' names before serialization.
Namespace xmldsig

    ''' <summary>
    ''' The typed overloads sit beside the inherited untyped ArrayList members, which remain
    ''' callable. Add returns its argument so a call can be chained or assigned.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class KeyNameCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As String
            Get
                ' CType from Object to String uses Visual Basic string conversion, so a Nothing
                ' entry comes back as Nothing.
                Return CType(MyBase.Item(index), String)
            End Get
            Set(ByVal Value As String)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' ArrayList.Remove removes only the first entry equal by value to the given string. A
        ''' missing string leaves the list unchanged without error.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub

    End Class

    ''' <summary>
    ''' Holds X509Data items. The parameterless Add lets a caller append a new item and fill it in
    ''' place.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class X509DataCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add() As X509Data
            ' Creates a fresh X509Data, appends it through the typed overload, and returns the
            ' same instance. Changes made to the returned object are therefore seen inside the
            ' list.
            Return Add(New X509Data)
        End Function

        Public Overloads Function Add(ByVal obj As X509Data) As X509Data
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As X509Data
            Get
                ' An entry added through the inherited untyped Add that is not an X509Data makes
                ' this cast throw InvalidCastException. An index outside 0 to Count-1 throws
                ' ArgumentOutOfRangeException.
                Return CType(MyBase.Item(index), X509Data)
            End Get
            Set(ByVal Value As X509Data)
                MyBase.Item(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' The index may equal Count, which appends. Anything larger or negative throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As X509Data)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As X509Data)
            MyBase.Remove(obj)
        End Sub

    End Class


    ''' <summary>
    ''' String collection with the same typed wrapper pattern as KeyNameCollection.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class MgmtDataCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As String
            Get
                ' Same conversion as the other string collections: a Nothing entry returns
                ' Nothing.
                Return CType(MyBase.Item(index), String)
            End Get
            Set(ByVal Value As String)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub

    End Class

    ''' <summary>
    ''' [Object] here is the bracketed element class, not System.Object, so only instances of that
    ''' class pass the typed overloads.
    ''' </summary>
    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class ObjectCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add() As [Object]
            ' Appends a newly constructed [Object] element and returns it for the caller to
            ' populate.
            Return Add(New [Object])
        End Function

        Public Overloads Function Add(ByVal obj As [Object]) As [Object]
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As [Object]
            Get
                ' Casts to the bracketed element class, which throws for entries of any other type
                ' placed through the base ArrayList members.
                Return CType(MyBase.Item(index), [Object])
            End Get
            Set(ByVal Value As [Object])
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As [Object])
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As [Object])
            MyBase.Remove(obj)
        End Sub

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class SignaturePropertyCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Appends a new SignatureProperty and returns it, so a property can be added and
        ''' configured in one expression.
        ''' </summary>
        Public Overloads Function Add() As SignatureProperty
            Return Add(New SignatureProperty)
        End Function

        Public Overloads Function Add(ByVal obj As SignatureProperty) As SignatureProperty
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As SignatureProperty
            Get
                Return CType(MyBase.Item(index), SignatureProperty)
            End Get
            Set(ByVal Value As SignatureProperty)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As SignatureProperty)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As SignatureProperty)
            MyBase.Remove(obj)
        End Sub

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class TransformCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Appends a new Transform and returns it. The list keeps insertion order.
        ''' </summary>
        Public Overloads Function Add() As Transform
            Return Add(New Transform)
        End Function

        Public Overloads Function Add(ByVal obj As Transform) As Transform
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As Transform
            Get
                Return CType(MyBase.Item(index), Transform)
            End Get
            Set(ByVal Value As Transform)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Transform)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As Transform)
            MyBase.Remove(obj)
        End Sub

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class KeyValueCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Appends a new KeyValue and returns the same instance held by the list.
        ''' </summary>
        Public Overloads Function Add() As KeyValue
            Return Add(New KeyValue)
        End Function

        Public Overloads Function Add(ByVal obj As KeyValue) As KeyValue
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As KeyValue
            Get
                Return CType(MyBase.Item(index), KeyValue)
            End Get
            Set(ByVal Value As KeyValue)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As KeyValue)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As KeyValue)
            MyBase.Remove(obj)
        End Sub

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class XPathCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' String collection. Removal and lookup behave as in KeyNameCollection.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As String) As String
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As String
            Get
                Return CType(MyBase.Item(index), String)
            End Get
            Set(ByVal Value As String)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As String)
            MyBase.Remove(obj)
        End Sub

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class SPKISexpCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Appends a new zero-length byte array and returns it. A zero-length array cannot grow, so
        ''' callers usually replace it through Item rather than fill it.
        ''' </summary>
        Public Overloads Function Add() As Byte()
            Return Add(New Byte() {})
        End Function

        Public Overloads Function Add(ByVal obj As Byte()) As Byte()
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As Byte()
            Get
                ' Returns the stored array itself, so writing into the returned array changes the
                ' element held by the list.
                Return CType(MyBase.Item(index), Byte())
            End Get
            Set(ByVal Value As Byte())
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Byte())
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Arrays compare by reference, so this removes only the exact array instance. Another
        ''' array with the same bytes is not matched.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As Byte())
            MyBase.Remove(obj)
        End Sub

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class ReferenceCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add() As Reference
            ' Appends a new Reference and returns it for the caller to fill in.
            Return Add(New Reference)
        End Function

        Public Overloads Function Add(ByVal obj As Reference) As Reference
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As Reference
            Get
                Return CType(MyBase.Item(index), Reference)
            End Get
            Set(ByVal Value As Reference)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As Reference)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As Reference)
            MyBase.Remove(obj)
        End Sub

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class RetrievalMethodCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add() As RetrievalMethod
            ' Appends a new RetrievalMethod and returns it.
            Return Add(New RetrievalMethod)
        End Function

        Public Overloads Function Add(ByVal obj As RetrievalMethod) As RetrievalMethod
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As RetrievalMethod
            Get
                Return CType(MyBase.Item(index), RetrievalMethod)
            End Get
            Set(ByVal Value As RetrievalMethod)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As RetrievalMethod)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As RetrievalMethod)
            MyBase.Remove(obj)
        End Sub

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class PGPDataCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add() As PGPData
            ' Appends a new PGPData and returns it.
            Return Add(New PGPData)
        End Function

        Public Overloads Function Add(ByVal obj As PGPData) As PGPData
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As PGPData
            Get
                Return CType(MyBase.Item(index), PGPData)
            End Get
            Set(ByVal Value As PGPData)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As PGPData)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As PGPData)
            MyBase.Remove(obj)
        End Sub

    End Class

    <System.SerializableAttribute(), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class SPKIDataCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add() As SPKIData
            ' Appends a new SPKIData and returns it.
            Return Add(New SPKIData)
        End Function

        Public Overloads Function Add(ByVal obj As SPKIData) As SPKIData
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Overloads Property Item(ByVal index As Integer) As SPKIData
            Get
                Return CType(MyBase.Item(index), SPKIData)
            End Get
            Set(ByVal Value As SPKIData)
                MyBase.Item(index) = Value
            End Set
        End Property

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As SPKIData)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As SPKIData)
            MyBase.Remove(obj)
        End Sub

    End Class

    ''' <summary>
    ''' Represents the &lt;SignatureMethod&gt; element of a &lt;SignedInfo&gt; as defined in the XMLDSIG spec.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="SignatureMethodType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class SignatureMethodType
        ''' <summary>
        ''' return URI specifying signature algorithm
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Algorithm", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_Algorithm As String

        ''' <summary>
        ''' Specifies a minimum number of bits to return as the signature
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="HMACOutputLength", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="integer", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_HMACOutputLength As String

        ''' <summary>
        ''' property for XmlAnyElementAttribute
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> Public Any() As System.Xml.XmlElement

        ''' <summary>
        ''' Schema validation pattern for xsd:string
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_Value As String

        ''' <summary>
        ''' return URI specifying signature algorithm
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property Algorithm() As String
            Get
                ' Returns the serialized field directly. No object is created, so an unset
                ' algorithm stays Nothing.
                Return Obj_Algorithm
            End Get

            Set(ByVal Value As String)
                Obj_Algorithm = Value
            End Set
        End Property
        ''' <summary>
        ''' Specifies a minimum number of bits to return as the signature
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property HMACOutputLength() As String
            Get
                ' The serializer requires a String for integer, so callers exchange the length as
                ' text, for example "128".
                Return Obj_HMACOutputLength
            End Get

            Set(ByVal Value As String)
                Obj_HMACOutputLength = Value
            End Set
        End Property

        ''' <summary>
        ''' Schema validation pattern for xsd:string
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property Value() As String
            Get
                ' This text is written as the element's own character content through the XmlText
                ' field.
                Return Obj_Value
            End Get

            Set(ByVal Value As String)
                Obj_Value = Value
            End Set
        End Property

        ''' <summary>
        ''' Has an empty body, so calling it leaves the method element unchanged.
        ''' </summary>
        Public Sub MakeSchemaCompliant()
        End Sub


    End Class

    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="SPKIDataType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class SPKIDataType
        ''' <summary>
        ''' Each byte array in the list is written as a sibling SPKISexp element with base64
        ''' content, with no wrapping element. The serializer reads this field, so Nothing writes no
        ''' SPKISexp elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(System.Byte()), ElementName:="SPKISexp", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_SPKISexpCollection As SPKISexpCollection

        ''' <summary>
        ''' property for XmlAnyElementAttribute
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> Public Any As System.Xml.XmlElement

        ''' <summary>
        ''' XmlIgnore keeps this wrapper out of the XML. Only the Obj_ field is serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property SPKISexpCollection() As SPKISexpCollection
            Get
                ' Creating the collection on first read means callers can Add without a null
                ' check. A mere read also replaces Nothing with an empty list.
                If Obj_SPKISexpCollection Is Nothing Then
                    Obj_SPKISexpCollection = New SPKISexpCollection()
                End If
                Return Obj_SPKISexpCollection
            End Get

            Set(ByVal Value As SPKISexpCollection)
                ' Assigning Nothing is allowed. The next read through this property then builds a
                ' new empty collection.
                Obj_SPKISexpCollection = Value
            End Set
        End Property

        Public Sub MakeSchemaCompliant()
            ' Goes through the property, so a Nothing field is first replaced by an empty
            ' collection and the Count check always has a list.
            If Me.SPKISexpCollection.Count = 0 Then
                ' Example: a new SPKIDataType after this call holds one zero-length array, which
                ' is written as a single empty SPKISexp element.
                Me.SPKISexpCollection.Add()
            End If
        End Sub


    End Class

    ''' <summary>
    ''' Represents the &lt;Signature&gt; element, as defined in the XMLDSIG spec.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="SignatureType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class SignatureType
        ''' <summary>
        ''' represents the Signature ID
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_Id As String

        ''' <summary>
        ''' represents &lt;SignedInfo&gt; &lt;/SignedInfo&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(SignedInfo), ElementName:="SignedInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_SignedInfo As SignedInfo

        ''' <summary>
        ''' represents &lt;SignatureValue&gt; &lt;/SignatureValue&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(SignatureValue), ElementName:="SignatureValue", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_SignatureValue As SignatureValue

        ''' <summary>
        ''' represents &lt;KeyInfo&gt; &lt;/KeyInfo&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(KeyInfo), ElementName:="KeyInfo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_KeyInfo As KeyInfo

        ''' <summary>
        ''' represents &lt;Object&gt; &lt;/Object&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType([Object]), ElementName:="Object", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_ObjectCollection As ObjectCollection

        ''' <summary>
        ''' represents the Signature ID
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property Id() As String
            Get
                ' A plain field wrapper. Nothing omits the Id attribute.
                Return Obj_Id
            End Get

            Set(ByVal Value As String)
                Obj_Id = Value
            End Set
        End Property
        ''' <summary>
        ''' represents &lt;SignedInfo&gt; &lt;/SignedInfo&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property SignedInfo() As SignedInfo
            Get
                ' Even a read meant only to inspect SignedInfo creates it, and the created child
                ' is then serialized as an element.
                If Obj_SignedInfo Is Nothing Then
                    Obj_SignedInfo = New SignedInfo()
                End If
                Return Obj_SignedInfo
            End Get

            Set(ByVal Value As SignedInfo)
                Obj_SignedInfo = Value
            End Set
        End Property
        ''' <summary>
        ''' represents &lt;SignatureValue&gt; &lt;/SignatureValue&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property SignatureValue() As SignatureValue
            Get
                ' Lazily created like SignedInfo, so after any read this is never Nothing and a
                ' SignatureValue element will be written.
                If Obj_SignatureValue Is Nothing Then
                    Obj_SignatureValue = New SignatureValue()
                End If
                Return Obj_SignatureValue
            End Get

            Set(ByVal Value As SignatureValue)
                Obj_SignatureValue = Value
            End Set
        End Property
        ''' <summary>
        ''' represents &lt;KeyInfo&gt; &lt;/KeyInfo&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property KeyInfo() As KeyInfo
            Get
                ' For example, testing sig.KeyInfo Is Nothing is always False and leaves an empty
                ' KeyInfo element in the output. Use Obj_KeyInfo to test presence.
                If Obj_KeyInfo Is Nothing Then
                    Obj_KeyInfo = New KeyInfo()
                End If
                Return Obj_KeyInfo
            End Get

            Set(ByVal Value As KeyInfo)
                Obj_KeyInfo = Value
            End Set
        End Property
        ''' <summary>
        ''' represents &lt;Object&gt; &lt;/Object&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property ObjectCollection() As ObjectCollection
            Get
                ' Items in this list are written as sibling Object elements. Reading the property
                ' on an untouched signature yields an empty list, which writes none.
                If Obj_ObjectCollection Is Nothing Then
                    Obj_ObjectCollection = New ObjectCollection()
                End If
                Return Obj_ObjectCollection
            End Get

            Set(ByVal Value As ObjectCollection)
                Obj_ObjectCollection = Value
            End Set
        End Property

        ''' <summary>
        ''' Only SignedInfo and SignatureValue are handled. KeyInfo and the Object list are left
        ''' absent unless something else has read them.
        ''' </summary>
        Public Sub MakeSchemaCompliant()
            ' The property read creates SignedInfo if it was Nothing before its own
            ' MakeSchemaCompliant runs.
            Me.SignedInfo.MakeSchemaCompliant()
            ' Likewise, this creates SignatureValue on demand before delegating to it.
            Me.SignatureValue.MakeSchemaCompliant()
        End Sub


    End Class

    ''' <summary>
    ''' Represents an &lt;X509Data&gt; element, as defined in the XMLDSIG spec.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="X509DataType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class X509DataType
        ''' <summary>
        ''' represents &lt;X509IssuerSerial&gt; &lt;/X509IssuerSerial&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(X509IssuerSerialType), ElementName:="X509IssuerSerial", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_X509IssuerSerial As X509IssuerSerialType

        ''' <summary>
        ''' represents &lt;X509SKI&gt; &lt;/X509SKI&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="X509SKI", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_X509SKI() As Byte

        ''' <summary>
        ''' represents &lt;X509SubjectName&gt; &lt;/X509SubjectName&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="X509SubjectName", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_X509SubjectName As String

        ''' <summary>
        ''' represents &lt;X509Certificate&gt; &lt;/X509Certificate&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="X509Certificate", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_X509Certificate() As Byte

        ''' <summary>
        ''' represents &lt;X509CRL&gt; &lt;/X509CRL&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="X509CRL", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_X509CRL() As Byte

        ''' <summary>
        ''' property for XmlAnyElementAttribute
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> Public Any As System.Xml.XmlElement

        ''' <summary>
        ''' represents &lt;X509IssuerSerial&gt; &lt;/X509IssuerSerial&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property X509IssuerSerial() As X509IssuerSerialType
            Get
                ' Creates the issuer-serial child on first read. The byte and string members below
                ' have no such getter and stay Nothing, which omits their elements.
                If Obj_X509IssuerSerial Is Nothing Then
                    Obj_X509IssuerSerial = New X509IssuerSerialType()
                End If
                Return Obj_X509IssuerSerial
            End Get

            Set(ByVal Value As X509IssuerSerialType)
                Obj_X509IssuerSerial = Value
            End Set
        End Property
        ''' <summary>
        ''' represents &lt;X509SKI&gt; &lt;/X509SKI&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property X509SKI() As Byte()
            Get
                ' Returns the stored array itself, not a copy. A Nothing value omits the X509SKI
                ' element.
                Return Obj_X509SKI
            End Get

            Set(ByVal Value As Byte())
                Obj_X509SKI = Value
            End Set
        End Property
        ''' <summary>
        ''' represents &lt;X509SubjectName&gt; &lt;/X509SubjectName&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property X509SubjectName() As String
            Get
                Return Obj_X509SubjectName
            End Get

            Set(ByVal Value As String)
                Obj_X509SubjectName = Value
            End Set
        End Property
        ''' <summary>
        ''' represents &lt;X509Certificate&gt; &lt;/X509Certificate&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property X509Certificate() As Byte()
            Get
                ' Holds the certificate bytes, which are written as base64 element content.
                ' Nothing writes no X509Certificate element.
                Return Obj_X509Certificate
            End Get

            Set(ByVal Value As Byte())
                Obj_X509Certificate = Value
            End Set
        End Property
        ''' <summary>
        ''' represents &lt;X509CRL&gt; &lt;/X509CRL&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property X509CRL() As Byte()
            Get
                ' Same pattern as X509Certificate: Nothing omits the X509CRL element.
                Return Obj_X509CRL
            End Get

            Set(ByVal Value As Byte())
                Obj_X509CRL = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading X509IssuerSerial here creates it if absent, so after this call the
        ''' X509IssuerSerial element is always present in the output.
        ''' </summary>
        Public Sub MakeSchemaCompliant()
            Me.X509IssuerSerial.MakeSchemaCompliant()
        End Sub


    End Class

    ''' <summary>
    ''' Maps a Reference element. Id, URI and Type are unqualified attributes, while Transforms,
    ''' DigestMethod and DigestValue are child elements written in that order.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ReferenceType", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class ReferenceType
        ''' <summary>
        ''' Represents the Reference ID
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Id", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="ID", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_Id As String

        ''' <summary>
        ''' Represents the URI which resolves to the object of the reference
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="URI", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_URI As String

        ''' <summary>
        ''' Represents the Type of the object being signed
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="Type", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="anyURI", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_Type As String

        ''' <summary>
        ''' represents a &lt;Transforms&gt; &lt;/Transforms&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Transforms), ElementName:="Transforms", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_Transforms As Transforms

        ''' <summary>
        '''  represents a &lt;DigestMethod&gt; &lt;/DigestMethod&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(DigestMethod), ElementName:="DigestMethod", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_DigestMethod As DigestMethod

        ''' <summary>
        ''' Represents the &lt;DigestValue&gt; element
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="DigestValue", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="base64Binary", [Namespace]:="http://www.w3.org/2000/09/xmldsig#"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public Obj_DigestValue() As Byte

        ''' <summary>
        '''  Represents the Reference ID
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property Id() As String
            Get
                ' Plain wrapper. Nothing omits the Id attribute.
                Return Obj_Id
            End Get

            Set(ByVal Value As String)
                Obj_Id = Value
            End Set
        End Property
        ''' <summary>
        ''' Represents the URI which resolves to the object of the reference
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property URI() As String
            Get
                ' Plain wrapper around the URI attribute value. No resolution or checking happens
                ' here.
                Return Obj_URI
            End Get

            Set(ByVal Value As String)
                Obj_URI = Value
            End Set
        End Property
        ''' <summary>
        ''' Represents the Type of the object being signed
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property Type() As String
            Get
                Return Obj_Type
            End Get

            Set(ByVal Value As String)
                Obj_Type = Value
            End Set
        End Property
        ''' <summary>
        ''' represents a &lt;Transforms&gt; &lt;/Transforms&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property Transforms() As Transforms
            Get
                ' Any read, including a presence check, creates an empty Transforms that is then
                ' serialized. Test Obj_Transforms to see whether transforms were set.
                If Obj_Transforms Is Nothing Then
                    Obj_Transforms = New Transforms()
                End If
                Return Obj_Transforms
            End Get

            Set(ByVal Value As Transforms)
                Obj_Transforms = Value
            End Set
        End Property
        ''' <summary>
        '''  represents a &lt;DigestMethod&gt; &lt;/DigestMethod&gt;
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property DigestMethod() As DigestMethod
            Get
                ' Created on first read like Transforms. MakeSchemaCompliant relies on this
                ' getter.
                If Obj_DigestMethod Is Nothing Then
                    Obj_DigestMethod = New DigestMethod()
                End If
                Return Obj_DigestMethod
            End Get

            Set(ByVal Value As DigestMethod)
                Obj_DigestMethod = Value
            End Set
        End Property
        ''' <summary>
        ''' Represents the &lt;DigestValue&gt; element
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> Property DigestValue() As Byte()
            Get
                ' Returns the stored digest array, not a copy, and Nothing omits the DigestValue
                ' element. The digest bytes themselves are supplied by the caller.
                Return Obj_DigestValue
            End Get

            Set(ByVal Value As Byte())
                Obj_DigestValue = Value
            End Set
        End Property

        ''' <summary>
        ''' Only DigestMethod is created and adjusted here. Transforms and DigestValue are left as
        ''' they are.
        ''' </summary>
        Public Sub MakeSchemaCompliant()
            ' The property read creates DigestMethod if needed, then calls that object's own
            ' MakeSchemaCompliant.
            Me.DigestMethod.MakeSchemaCompliant()
        End Sub


    End Class

End Namespace
