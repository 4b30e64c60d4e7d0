' Holds one in-memory table, Sce_Ope, with an auto-incremented integer Id and three string
' columns, plus typed table, row and event-argument classes over it. The public constructor builds
' the schema through InitClass, then hooks SchemaChanged so that removing a table re-runs InitVars
' and refreshes the cached table and column fields. Each load path (binary deserialization, XML
' with schema, XML without schema) ends by rebinding those fields, because the row accessors read
' every value through them. The two shared schema functions publish the dataset schema into an
' XmlSchemaSet and skip the add when a byte-identical schema is already registered.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DataSetSCE_OPE"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DataSetSCE_OPE
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the typed table, read by the Sce_Ope property and by nothing else here.
    ''' InitClass creates it, and InitVars reassigns it after clone, deserialization, XML reads and
    ''' table removal. It is Nothing whenever no table named Sce_Ope is present.
    ''' </summary>
    Private tableSce_Ope As Sce_OpeDataTable
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode. It starts at IncludeSchema,
    ''' InitClass sets it again, and Clone copies it explicitly because the base copy does not know
    ''' this field.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass so that the table and column additions are
        ' applied as one initialization.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass has added the table, so that addition never
        ' reaches SchemaChanged. Either way, SchemaChanged reacts only to removals.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The base receives False so that it does not build the schema itself; the branches below
        ' rebuild it from the serialized schema text.
        MyBase.New(info, context, false)
        ' In the binary case this constructor takes the tables as the base restored them and only
        ' rebinds the cached table field. False skips the column rebinding, which the table's own
        ' deserialization constructor already does through its InitVars call.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as a string under the key "XmlSchema" and is read before the mode is
        ' known, because both branches below need it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is parsed into a scratch DataSet and rebuilt here by
        ' hand. Otherwise it is read directly into this instance.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' The scratch table is wrapped in a Sce_OpeDataTable so that rows created later are
            ' Sce_OpeRow. The copying constructor carries only table-level settings and no
            ' columns; the Merge below supplies the columns.
            If (Not (ds.Tables("Sce_Ope")) Is Nothing) Then
                MyBase.Tables.Add(New Sce_OpeDataTable(ds.Tables("Sce_Ope")))
            End If
            ' Dataset-level settings come from the serialized schema rather than from InitClass,
            ' which this constructor never calls.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add adds the columns to the empty typed table, along
            ' with any other tables in the schema. Passing False for preserveChanges lets the
            ' merged data overwrite existing values. InitVars must follow, or the column fields
            ' stay Nothing and every typed row accessor fails.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only now, after the schema, tables and columns exist to receive it.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Sce_Ope() As Sce_OpeDataTable
        Get
            ' Returns Nothing if the table was removed and not replaced, because SchemaChanged
            ' then re-runs InitVars, which finds no table by that name.
            Return Me.tableSce_Ope
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Shadowed only to hide the collection from designer serialization; it returns the
            ' base collection unchanged.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Shadowed for the same designer visibility reason as Tables; it returns the base
            ' collection as is.
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Rebuilds the schema the same way as the public constructor. It does not attach the
        ' SchemaChanged handlers.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' After the base copy, InitVars points the clone's cached fields at the clone's own table
        ' and columns. Without this, they would stay unset.
        Dim cln As DataSetSCE_OPE = CType(MyBase.Clone,DataSetSCE_OPE)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False tells the base that the Tables collection needs no separate
        ' serialization; the typed members carry the schema.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Returning False tells the base that the Relations collection needs no separate
        ' serialization.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' With IncludeSchema, Reset first clears the current tables. That removal fires
        ' SchemaChanged, which leaves tableSce_Ope Nothing until the InitVars call at the end of
        ' this branch.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The scratch DataSet reads both the inline schema and the data from the reader. The
            ' rebuild then follows the same steps as the deserialization constructor.
            ds.ReadXml(reader)
            If (Not (ds.Tables("Sce_Ope")) Is Nothing) Then
                MyBase.Tables.Add(New Sce_OpeDataTable(ds.Tables("Sce_Ope")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge brings the columns and the rows from the scratch DataSet into the typed table
            ' added above, and InitVars then binds the column fields.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an inline schema, the XML is read against the schema this instance already
            ' has, and InitVars then refreshes the cached fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to memory and then parsed back as an XmlSchema object. Rewinding
        ' to position 0 is required, or the reader starts at the end and finds nothing.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' The parameterless form always rebinds the column fields as well as the table field.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup by name returns Nothing when no such table exists. A table with that name
        ' that is not a Sce_OpeDataTable would make the cast throw.
        Me.tableSce_Ope = CType(MyBase.Tables("Sce_Ope"),Sce_OpeDataTable)
        ' Column rebinding runs only when it is requested and a table was found, so a missing
        ' table leaves the dataset with a Nothing table field and no error.
        If (initTable = true) Then
            If (Not (Me.tableSce_Ope) Is Nothing) Then
                Me.tableSce_Ope.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        ' These values define the dataset's identity. The namespace set here is also what
        ' GetTypedDataSetSchema and GetTypedTableSchema publish, and the locale is French
        ' (France).
        Me.DataSetName = "DataSetSCE_OPE"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/DataSetSCE_OPE.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("fr-FR")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Creates the single typed table with its four columns and adds it. This is the only place
        ' the table is created outside the load paths.
        Me.tableSce_Ope = New Sce_OpeDataTable()
        MyBase.Tables.Add(Me.tableSce_Ope)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeSce_Ope() As Boolean
        ' Returning False keeps the Sce_Ope property out of designer serialization.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind. An added table named Sce_Ope is not picked up here; it
        ' is bound only when InitVars next runs from another path.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance supplies the namespace and the full schema. The returned complex
        ' type is just a sequence holding one wildcard element in that namespace.
        Dim ds As DataSetSCE_OPE = New DataSetSCE_OPE()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' If the set already holds schemas for this namespace, each one is serialized and compared
        ' with this schema. A match returns without adding, so the set never gets this schema
        ' twice.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' s2 is truncated before each candidate is written. Without this, bytes from
                    ' an earlier, longer candidate would remain in it.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' A byte comparison runs only for candidates of equal length. For example, a
                    ' 1,200-byte candidate is never compared against a 1,150-byte schema.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop stops either at the end of s1 or at the first byte pair that
                        ' differs.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' When s1 has been read to its end, the candidate counts as the same
                        ' schema, and the type is returned without adding anything to the set.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both streams on every exit, including the early Return
                ' inside the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no registered schema matched or the namespace was absent. The schema is
        ' added, and the same complex type is returned either way.
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub Sce_OpeRowChangeEventHandler(ByVal sender As Object, ByVal e As Sce_OpeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class Sce_OpeDataTable
        Inherits Global.System.Data.TypedTableBase(Of Sce_OpeRow)
        
        ''' <summary>
        ''' The four column fields are set by InitClass on creation and by InitVars after clone,
        ''' deserialization or merge. The row accessors read through them.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        
        Private columnNom_operation As Global.System.Data.DataColumn
        
        Private columnNom_scenario As Global.System.Data.DataColumn
        
        Private columnNom_serveur As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' The table name is set before InitClass because DataSetSCE_OPE.InitVars finds the
            ' table by this exact name.
            Me.TableName = "Sce_Ope"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            ' Copies table-level settings only, with no columns or rows. The source must belong to
            ' a DataSet, because the checks below read its DataSet's settings.
            MyBase.New
            Me.TableName = table.TableName
            ' Case sensitivity, locale and namespace are copied only where the source table
            ' overrides its DataSet. Otherwise the new table keeps inheriting them once it is
            ' added.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' The locales are compared by culture name, so two cultures with the same name count
            ' as equal.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            ' MinimumCapacity is copied so the rebuilt table preallocates the same row capacity as
            ' the source.
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base restores columns and rows. InitVars then binds the column fields, which
            ' nothing else sets on this path.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Nom_operationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom_operation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Nom_scenarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom_scenario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Nom_serveurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom_serveur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' This is the same value as Rows.Count.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As Sce_OpeRow
            Get
                ' The row is cast to Sce_OpeRow, which holds because NewRowFromBuilder creates
                ' every row of this table.
                Return CType(Me.Rows(index),Sce_OpeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event Sce_OpeRowChanging As Sce_OpeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event Sce_OpeRowChanged As Sce_OpeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event Sce_OpeRowDeleting As Sce_OpeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event Sce_OpeRowDeleted As Sce_OpeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddSce_OpeRow(ByVal row As Sce_OpeRow)
            ' Rows.Add throws if the row already belongs to this or another table.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddSce_OpeRow(ByVal Nom_operation As String, ByVal Nom_scenario As String, ByVal Nom_serveur As String) As Sce_OpeRow
            Dim rowSce_OpeRow As Sce_OpeRow = CType(Me.NewRow,Sce_OpeRow)
            ' Nothing in the Id slot leaves the auto-increment value that NewRow assigned in
            ' place. With the default seed 0 and step 1, the first three rows added to an empty
            ' table get Ids 0, 1 and 2.
            Dim columnValuesArray() As Object = New Object() {Nothing, Nom_operation, Nom_scenario, Nom_serveur}
            rowSce_OpeRow.ItemArray = columnValuesArray
            ' The row is attached before it is returned, so the caller gets a row already in the
            ' table that has raised the changing and changed events.
            Me.Rows.Add(rowSce_OpeRow)
            Return rowSce_OpeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Sce_OpeDataTable = CType(MyBase.Clone,Sce_OpeDataTable)
            ' The base clone creates its copy through CreateInstance, and InitVars then binds that
            ' copy's column fields.
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base uses this whenever it needs a fresh table of this type, so copies stay
            ' Sce_OpeDataTable.
            Return New Sce_OpeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            ' Each column is found by name; a missing name leaves its field Nothing, after which
            ' that column's row accessors fail.
            Me.columnId = MyBase.Columns("Id")
            Me.columnNom_operation = MyBase.Columns("Nom_operation")
            Me.columnNom_scenario = MyBase.Columns("Nom_scenario")
            Me.columnNom_serveur = MyBase.Columns("Nom_serveur")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            ' All four columns are mapped as XML elements and have no default values.
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnNom_operation = New Global.System.Data.DataColumn("Nom_operation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_operation)
            Me.columnNom_scenario = New Global.System.Data.DataColumn("Nom_scenario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_scenario)
            Me.columnNom_serveur = New Global.System.Data.DataColumn("Nom_serveur", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_serveur)
            ' Id auto-increments, but it has no primary key or unique constraint. An Id set
            ' explicitly can therefore duplicate another row's Id.
            Me.columnId.AutoIncrement = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewSce_OpeRow() As Sce_OpeRow
            ' The new row is detached: it already has its Id and still has to be added with
            ' AddSce_OpeRow.
            Return CType(Me.NewRow,Sce_OpeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Creating Sce_OpeRow here is what makes every cast to Sce_OpeRow elsewhere in this
            ' table succeed.
            Return New Sce_OpeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Sce_OpeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so the untyped RowChanged event fires before the typed
            ' Sce_OpeRowChanged event.
            MyBase.OnRowChanged(e)
            RaiseEvent Sce_OpeRowChanged(Me, New Sce_OpeRowChangeEvent(CType(e.Row,Sce_OpeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' A handler of the base RowChanging event that throws stops the change before the
            ' typed event is raised.
            MyBase.OnRowChanging(e)
            RaiseEvent Sce_OpeRowChanging(Me, New Sce_OpeRowChangeEvent(CType(e.Row,Sce_OpeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base RowDeleted event fires before Sce_OpeRowDeleted, which carries the same row
            ' and action.
            MyBase.OnRowDeleted(e)
            RaiseEvent Sce_OpeRowDeleted(Me, New Sce_OpeRowChangeEvent(CType(e.Row,Sce_OpeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base RowDeleting event fires before Sce_OpeRowDeleting, which carries the same
            ' row and action.
            MyBase.OnRowDeleting(e)
            RaiseEvent Sce_OpeRowDeleting(Me, New Sce_OpeRowChangeEvent(CType(e.Row,Sce_OpeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveSce_OpeRow(ByVal row As Sce_OpeRow)
            ' Rows.Remove takes the row out of the table at once instead of marking it Deleted, so
            ' no deleted row stays behind for later change processing.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' The complex type describes a serialized table: any number of XML Schema elements,
            ' then one required diffgram element. Two fixed attributes record the namespace and
            ' the table type name.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSetSCE_OPE = New DataSetSCE_OPE()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaAny expresses an unbounded maximum.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            ' Lax processing validates the wildcard content only where a matching schema is known.
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Sce_OpeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' From here on, registering the dataset schema in the set follows exactly the same
            ' logic as GetTypedDataSetSchema.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' As in the dataset version, reaching the end of s1 counts the schemas
                            ' as identical, so nothing is added.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' The full dataset schema is added even though this function describes only the table.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class Sce_OpeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached owning table, taken once at construction. It gives the row its column fields.
        ''' </summary>
        Private tableSce_Ope As Sce_OpeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because rows of this type are created only through
            ' Sce_OpeDataTable.NewRowFromBuilder.
            Me.tableSce_Ope = CType(Me.Table,Sce_OpeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Id() As Integer
            Get
                Try 
                    ' A DBNull cell makes the cast throw InvalidCastException, which is rethrown
                    ' as StrongTypingException. The French message says that the Id column is
                    ' DBNull. Call IsIdNull first to avoid this.
                    Return CType(Me(Me.tableSce_Ope.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Id' dans la table 'Sce_Ope' est DBNull.", e)
                End Try
            End Get
            Set
                ' The setter writes straight into the row and raises the table's changing and
                ' changed events.
                Me(Me.tableSce_Ope.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_operation() As String
            Get
                Try 
                    ' The same rewrap applies here: a DBNull operation name throws
                    ' StrongTypingException, so callers check IsNom_operationNull first.
                    Return CType(Me(Me.tableSce_Ope.Nom_operationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nom_operation' dans la table 'Sce_Ope' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSce_Ope.Nom_operationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_scenario() As String
            Get
                Try 
                    ' A DBNull scenario name surfaces as StrongTypingException, not as Nothing.
                    Return CType(Me(Me.tableSce_Ope.Nom_scenarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nom_scenario' dans la table 'Sce_Ope' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSce_Ope.Nom_scenarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_serveur() As String
            Get
                Try 
                    ' A DBNull server name surfaces as StrongTypingException; IsNom_serveurNull
                    ' tests for this case safely.
                    Return CType(Me(Me.tableSce_Ope.Nom_serveurColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nom_serveur' dans la table 'Sce_Ope' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSce_Ope.Nom_serveurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdNull() As Boolean
            ' This is the only way to read a DBNull Id without an exception.
            Return Me.IsNull(Me.tableSce_Ope.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdNull()
            ' Stores DBNull in Id. After this, the Id getter throws until a value is set again.
            Me(Me.tableSce_Ope.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNom_operationNull() As Boolean
            Return Me.IsNull(Me.tableSce_Ope.Nom_operationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNom_operationNull()
            ' After this, the Nom_operation getter throws until a string is set.
            Me(Me.tableSce_Ope.Nom_operationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNom_scenarioNull() As Boolean
            Return Me.IsNull(Me.tableSce_Ope.Nom_scenarioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNom_scenarioNull()
            ' After this, the Nom_scenario getter throws until a string is set.
            Me(Me.tableSce_Ope.Nom_scenarioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNom_serveurNull() As Boolean
            Return Me.IsNull(Me.tableSce_Ope.Nom_serveurColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNom_serveurNull()
            ' After this, the Nom_serveur getter throws until a string is set.
            Me(Me.tableSce_Ope.Nom_serveurColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class Sce_OpeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row the event concerns, exposed read-only. It is set once by the constructor and
        ''' never changed.
        ''' </summary>
        Private eventRow As Sce_OpeRow
        
        ''' <summary>
        ''' The DataRowAction passed through from the underlying base event, such as Add, Change or
        ''' Delete.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As Sce_OpeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As Sce_OpeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
