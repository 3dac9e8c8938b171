Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SecureBrowserServiceLive
    
    ''' <summary>
    ''' Holds per-computer settings in a typed ADO.NET DataSet with two unrelated tables. One table
    ''' holds rows of integer ranges, text settings and integer option codes, keyed by an
    ''' auto-numbered BrowserID. The other holds a list of URLs, keyed by an auto-numbered URLInfo.
    ''' Each table class builds its fixed columns and key, caches the DataColumn objects in fields,
    ''' and hands out typed rows whose properties read and write through those cached columns. The
    ''' dataset caches its two tables in fields too, so every path that replaces tables must end in
    ''' InitVars to rebind them: binary or XML deserialization, Clone, XML reading with an inline
    ''' schema, and table removal. The shared schema-provider methods describe the dataset for XML
    ''' serialization and add its schema to a schema set unless a matching copy is already there.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.ComponentModel.ToolboxItem(true),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
     System.Xml.Serialization.XmlRootAttribute("BrowserData"),  _
     System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
    Public Class BrowserData
        Inherits DataSet
        
        ''' <summary>
        ''' Cached reference to the settings table, kept in step with MyBase.Tables by InitVars; it
        ''' is Nothing when a loaded schema had no table named BrowserInfo_V1_0.
        ''' </summary>
        Private tableBrowserInfo_V1_0 As BrowserInfo_V1_0DataTable
        
        ''' <summary>
        ''' Cached reference to the URL list table, rebound by InitVars like the field above and
        ''' Nothing when no table named URLInfo_V1_0 is present.
        ''' </summary>
        Private tableURLInfo_V1_0 As URLInfo_V1_0DataTable
        
        ''' <summary>
        ''' Backing value for SchemaSerializationMode. With IncludeSchema, serialized output carries
        ''' the schema and deserialization rebuilds the tables from it, as the protected constructor
        ''' and ReadXmlSerializable do; with ExcludeSchema the fixed tables are reused.
        ''' </summary>
        Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        
        ''' <summary>
        ''' Builds the fixed schema between BeginInit and EndInit, then attaches SchemaChanged to
        ''' both collections. From then on, any removal of a table or relation rebinds the cached
        ''' table fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.BeginInit
            Me.InitClass
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Deserialization constructor. Passing False to the base stops it from building the schema
        ''' itself, so this constructor picks the route. A binary payload already restored typed
        ''' tables, so only the table fields are rebound. Otherwise the schema text stored with the
        ''' data drives the rebuild, and the rows are read afterwards.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context, false)
            If (Me.IsBinarySerialized(info, context) = true) Then
                ' InitVars(False) binds only the table fields; each typed table bound its own
                ' column fields in its protected deserialization constructor.
                Me.InitVars(false)
                Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
                AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
                AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
                ' The binary route ends here and skips the schema and row reading below.
                Return
            End If
            ' The schema must be in place before GetSerializationData runs, because rows can only
            ' load into tables that already have their columns.
            Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
            ' With IncludeSchema, the schema is read into a plain DataSet first. Each table found
            ' under an expected name is wrapped in a new typed table that copies only table-level
            ' settings, and the dataset-level settings are copied next. Merge then supplies the
            ' columns, constraints and any data. A table under any other name is added by the
            ' merge as a plain DataTable and never reaches the typed fields.
            If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
                Dim ds As DataSet = New DataSet()
                ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
                If (Not (ds.Tables("BrowserInfo_V1_0")) Is Nothing) Then
                    ' The empty typed table is added before Merge so the merge finds a table by
                    ' this name and fills it, instead of adding a plain DataTable.
                    MyBase.Tables.Add(New BrowserInfo_V1_0DataTable(ds.Tables("BrowserInfo_V1_0")))
                End If
                If (Not (ds.Tables("URLInfo_V1_0")) Is Nothing) Then
                    MyBase.Tables.Add(New URLInfo_V1_0DataTable(ds.Tables("URLInfo_V1_0")))
                End If
                ' Dataset-level settings come from the loaded schema rather than from InitClass,
                ' so a payload with a different name, namespace or locale keeps its own values.
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' MissingSchemaAction.Add lets the merge create the columns and constraints that
                ' the typed shells lack; preserveChanges False lets incoming values overwrite.
                Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
                ' Binds both table and column fields now that the merge has added the columns;
                ' before this, every typed row accessor would fail.
                Me.InitVars
            Else
                ' With ExcludeSchema, the schema text is read straight into this instance.
                Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            End If
            ' Reads the rows from info into the tables built above.
            Me.GetSerializationData(info, context)
            ' The handlers are attached only after the rebuild, as in the public constructor, so
            ' the table adds above did not reach SchemaChanged.
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        End Sub
        
        ''' <summary>
        ''' Returns the cached typed settings table. It is Nothing if a deserialized schema lacked
        ''' that table. Browsable(False) hides it from property grids, while Content visibility lets
        ''' a designer persist what it holds.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false),  _
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
        Public ReadOnly Property BrowserInfo_V1_0() As BrowserInfo_V1_0DataTable
            Get
                Return Me.tableBrowserInfo_V1_0
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the cached typed URL table, with the same Nothing case and designer settings as
        ''' BrowserInfo_V1_0.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false),  _
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
        Public ReadOnly Property URLInfo_V1_0() As URLInfo_V1_0DataTable
            Get
                Return Me.tableURLInfo_V1_0
            End Get
        End Property
        
        ''' <summary>
        ''' Overridden so the mode is stored in this class's own field; Clone copies it explicitly,
        ''' and both deserialization paths ask DetermineSchemaSerializationMode which route to take.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.BrowsableAttribute(true),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
        Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
            Get
                Return Me._schemaSerializationMode
            End Get
            Set
                Me._schemaSerializationMode = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed only to mark the collection Hidden, so designers do not write the raw table
        ''' collection out; the typed properties above are the intended way in.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
        Public Shadows ReadOnly Property Tables() As DataTableCollection
            Get
                Return MyBase.Tables
            End Get
        End Property
        
        ''' <summary>
        ''' Shadowed for the same designer reason as Tables. InitClass adds no relation, so the two
        ''' tables are never linked unless a loaded schema or a caller adds one.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
        Public Shadows ReadOnly Property Relations() As DataRelationCollection
            Get
                Return MyBase.Relations
            End Get
        End Property
        
        ''' <summary>
        ''' Base-class hook for setting up a derived dataset's fixed schema. It repeats the public
        ''' constructor's InitClass inside BeginInit and EndInit but attaches no SchemaChanged
        ''' handlers.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub InitializeDerivedDataSet()
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' The base clone builds an instance of this runtime type with the same schema and no rows,
        ''' so the cast holds. The copy's cached fields must then be pointed at its own tables, and
        ''' the mode is copied because a new instance starts at IncludeSchema.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As DataSet
            Dim cln As BrowserData = CType(MyBase.Clone,BrowserData)
            cln.InitVars
            cln.SchemaSerializationMode = Me.SchemaSerializationMode
            Return cln
        End Function
        
        ''' <summary>
        ''' Returning False keeps designer serialization from writing the table collection, matching
        ''' the Hidden setting on Tables.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function ShouldSerializeTables() As Boolean
            Return false
        End Function
        
        ''' <summary>
        ''' Returning False keeps designer serialization from writing the relation collection,
        ''' matching the Hidden setting on Relations.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function ShouldSerializeRelations() As Boolean
            Return false
        End Function
        
        ''' <summary>
        ''' Called when this dataset is read through IXmlSerializable. With an inline schema, the
        ''' current tables are discarded and rebuilt the same way as in the deserialization
        ''' constructor, with rows arriving through Merge. Without one, the XML is read into the
        ''' existing fixed tables.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
            If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
                ' Reset removes the tables that InitClass added, so the rebuilt tables with the
                ' same names can be added without a duplicate-name exception. The Remove events
                ' also set the cached fields to Nothing in the meantime.
                Me.Reset
                Dim ds As DataSet = New DataSet()
                ' The plain DataSet reads both the inline schema and the rows, so the data reaches
                ' this instance only through the Merge further down.
                ds.ReadXml(reader)
                If (Not (ds.Tables("BrowserInfo_V1_0")) Is Nothing) Then
                    MyBase.Tables.Add(New BrowserInfo_V1_0DataTable(ds.Tables("BrowserInfo_V1_0")))
                End If
                If (Not (ds.Tables("URLInfo_V1_0")) Is Nothing) Then
                    MyBase.Tables.Add(New URLInfo_V1_0DataTable(ds.Tables("URLInfo_V1_0")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
                ' Rebinds table and column fields to the rebuilt tables; without this, the typed
                ' properties would still return Nothing after the Reset.
                Me.InitVars
            Else
                ' Rows go into the tables already present, so their layout must match the incoming
                ' XML; InitVars rebinds afterwards in case reading changed the tables.
                Me.ReadXml(reader)
                Me.InitVars
            End If
        End Sub
        
        ''' <summary>
        ''' Renders the current schema into memory and parses it back as an XmlSchema object, for
        ''' the two kinds of schema-provider methods to compare and register.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
            Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
            ' XmlTextWriter with no encoding writes UTF-8; the schema text reflects whatever
            ' tables and settings this instance holds right now.
            Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
            ' Rewinds the stream, because the writer left the position at the end and the reader
            ' would otherwise find nothing to parse.
            stream.Position = 0
            Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
        End Function
        
        ''' <summary>
        ''' Rebinds both the table fields and each table's column fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Overloads Sub InitVars()
            Me.InitVars(true)
        End Sub
        
        ''' <summary>
        ''' Tables(name) gives Nothing for a missing name, so the cast leaves the field Nothing
        ''' rather than throwing. A table under this name must be the typed class, or the cast
        ''' throws InvalidCastException. With initTable True, each table that exists also rebinds
        ''' its column fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Overloads Sub InitVars(ByVal initTable As Boolean)
            Me.tableBrowserInfo_V1_0 = CType(MyBase.Tables("BrowserInfo_V1_0"),BrowserInfo_V1_0DataTable)
            If (initTable = true) Then
                If (Not (Me.tableBrowserInfo_V1_0) Is Nothing) Then
                    Me.tableBrowserInfo_V1_0.InitVars
                End If
            End If
            Me.tableURLInfo_V1_0 = CType(MyBase.Tables("URLInfo_V1_0"),URLInfo_V1_0DataTable)
            If (initTable = true) Then
                If (Not (Me.tableURLInfo_V1_0) Is Nothing) Then
                    Me.tableURLInfo_V1_0.InitVars
                End If
            End If
        End Sub
        
        ''' <summary>
        ''' Sets the fixed identity and contents of a new dataset. Namespace becomes the XML
        ''' namespace of the serialized elements and the fixed value in the table schemas.
        ''' EnforceConstraints True makes the unique keys apply on every add. Both tables are
        ''' created empty, with no relation between them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.DataSetName = "BrowserData"
            Me.Prefix = ""
            Me.Namespace = "http://secure.rankdata.example/BrowserData.xsd"
            Me.EnforceConstraints = true
            ' Set here as well as in the field initializer, because InitializeDerivedDataSet
            ' reaches this method without passing through the constructor.
            Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
            Me.tableBrowserInfo_V1_0 = New BrowserInfo_V1_0DataTable()
            MyBase.Tables.Add(Me.tableBrowserInfo_V1_0)
            Me.tableURLInfo_V1_0 = New URLInfo_V1_0DataTable()
            MyBase.Tables.Add(Me.tableURLInfo_V1_0)
        End Sub
        
        ''' <summary>
        ''' Found by name through designer serialization; returning False keeps the typed table
        ''' property from being written out.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function ShouldSerializeBrowserInfo_V1_0() As Boolean
            Return false
        End Function
        
        ''' <summary>
        ''' Same name-based designer convention for the URL table property; returning False keeps it
        ''' from being written.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function ShouldSerializeURLInfo_V1_0() As Boolean
            Return false
        End Function
        
        ''' <summary>
        ''' Only removals rebind the fields; an added table is ignored here. Code that adds a
        ''' replacement table must call InitVars itself, as the rebuild paths above do.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
            If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
                Me.InitVars
            End If
        End Sub
        
        ''' <summary>
        ''' Schema provider named by XmlSchemaProviderAttribute on the dataset. It returns a complex
        ''' type whose content is one wildcard element in the dataset namespace. As a side effect,
        ''' it makes sure the schema set holds the dataset's full schema.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            ' A new instance is made only to read the namespace and schema that InitClass defines.
            Dim ds As BrowserData = New BrowserData()
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any.Namespace = ds.Namespace
            sequence.Items.Add(any)
            type.Particle = sequence
            ' The dataset's own schema, whose target namespace decides whether a comparison is
            ' needed.
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The byte comparison runs only when the set already has schemas in this namespace;
            ' otherwise the schema is added directly below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try 
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    ' The dataset schema is written once into s1; s2 is reused for each candidate.
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                        ' Emptying s2 first stops bytes from a longer earlier candidate from
                        ' staying behind a shorter one.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Candidates of a different length are skipped without reading; for
                        ' example, a 2048-byte s1 against a 2050-byte candidate moves straight to
                        ' the next schema.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Each pass reads one byte from each stream, and the loop stops at the
                            ' first pass where the bytes differ or when s1 is exhausted. For
                            ' example, a difference at the sixth byte leaves s1.Position at 6,
                            ' short of the length, so the candidate is not taken as a match.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as finding the schema already present,
                            ' and the method returns without adding a second copy for the same
                            ' namespace.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both streams on every exit, including the early
                    ' Return inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' No candidate matched, or the namespace was absent, so the dataset schema is
            ' registered in the caller's set.
            xs.Add(dsSchema)
            Return type
        End Function
        
        ''' <summary>
        ''' Typed table for the per-computer settings. It creates sixteen columns in a fixed order
        ''' and makes BrowserID a negative auto-numbered primary key. It hands out rows of the typed
        ''' row class and re-raises the base row events as typed events.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
         System.Serializable(),  _
         System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
        Public Class BrowserInfo_V1_0DataTable
            Inherits DataTable
            Implements System.Collections.IEnumerable
            
            ''' <summary>
            ''' The column fields are set by InitClass on construction, or by InitVars after cloning
            ''' or deserialization. Every typed row accessor reads through them, so a field left
            ''' Nothing breaks that column's property.
            ''' </summary>
            Private columnBrowserID As DataColumn
            
            Private columnCompany_ID As DataColumn
            
            ''' <summary>
            ''' The Min and Max columns are independent integers; nothing in this table checks that
            ''' a Min value stays at or below its Max.
            ''' </summary>
            Private columnDelaySecondsMin As DataColumn
            
            Private columnDelaySecondsMax As DataColumn
            
            Private columnBreakMinutesMin As DataColumn
            
            Private columnBreakMinutesMax As DataColumn
            
            Private columnLoadPagesMin As DataColumn
            
            Private columnLoadPagesMax As DataColumn
            
            Private columnComputerName As DataColumn
            
            Private columnInitialURL As DataColumn
            
            Private columnLinkPattern As DataColumn
            
            Private columnExtraClicks As DataColumn
            
            Private columnRobotModifier As DataColumn
            
            Private columnGoogleModifier As DataColumn
            
            Private columnPageType As DataColumn
            
            Private columnClearCookies As DataColumn
            
            ''' <summary>
            ''' Names the table before InitClass, then builds the columns and key between BeginInit
            ''' and EndInit.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub New()
                MyBase.New
                Me.TableName = "BrowserInfo_V1_0"
                Me.BeginInit
                Me.InitClass
                Me.EndInit
            End Sub
            
            ''' <summary>
            ''' Builds an empty shell that takes table-level settings from a table loaded from a
            ''' schema, but no columns; Merge in the dataset adds those later. CaseSensitive, Locale
            ''' and Namespace are copied only when they differ from the source's dataset, so that
            ''' otherwise this table keeps following its own dataset's value. The source table must
            ''' belong to a DataSet.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub New(ByVal table As DataTable)
                MyBase.New
                Me.TableName = table.TableName
                If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                    Me.CaseSensitive = table.CaseSensitive
                End If
                ' Locales are compared by their string form, so two culture objects with the same
                ' name count as equal.
                If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                    Me.Locale = table.Locale
                End If
                If (table.Namespace <> table.DataSet.Namespace) Then
                    Me.Namespace = table.Namespace
                End If
                ' Prefix and MinimumCapacity are copied unconditionally.
                Me.Prefix = table.Prefix
                Me.MinimumCapacity = table.MinimumCapacity
            End Sub
            
            ''' <summary>
            ''' The base restores columns, constraints and rows from info; InitVars then binds the
            ''' column fields by name.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
                Me.InitVars
            End Sub
            
            ''' <summary>
            ''' Exposes the key column object, for example for Select expressions or binding; row
            ''' values go through the typed row properties.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property BrowserIDColumn() As DataColumn
                Get
                    Return Me.columnBrowserID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property Company_IDColumn() As DataColumn
                Get
                    Return Me.columnCompany_ID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property DelaySecondsMinColumn() As DataColumn
                Get
                    Return Me.columnDelaySecondsMin
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property DelaySecondsMaxColumn() As DataColumn
                Get
                    Return Me.columnDelaySecondsMax
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property BreakMinutesMinColumn() As DataColumn
                Get
                    Return Me.columnBreakMinutesMin
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property BreakMinutesMaxColumn() As DataColumn
                Get
                    Return Me.columnBreakMinutesMax
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property LoadPagesMinColumn() As DataColumn
                Get
                    Return Me.columnLoadPagesMin
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property LoadPagesMaxColumn() As DataColumn
                Get
                    Return Me.columnLoadPagesMax
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property ComputerNameColumn() As DataColumn
                Get
                    Return Me.columnComputerName
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property InitialURLColumn() As DataColumn
                Get
                    Return Me.columnInitialURL
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property LinkPatternColumn() As DataColumn
                Get
                    Return Me.columnLinkPattern
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property ExtraClicksColumn() As DataColumn
                Get
                    Return Me.columnExtraClicks
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RobotModifierColumn() As DataColumn
                Get
                    Return Me.columnRobotModifier
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property GoogleModifierColumn() As DataColumn
                Get
                    Return Me.columnGoogleModifier
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property PageTypeColumn() As DataColumn
                Get
                    Return Me.columnPageType
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property ClearCookiesColumn() As DataColumn
                Get
                    Return Me.columnClearCookies
                End Get
            End Property
            
            ''' <summary>
            ''' Same value as Rows.Count; Browsable(False) keeps it out of property grids.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.ComponentModel.Browsable(false)>  _
            Public ReadOnly Property Count() As Integer
                Get
                    Return Me.Rows.Count
                End Get
            End Property
            
            ''' <summary>
            ''' Typed indexer over Rows. An index outside 0 to Count-1 throws from the Rows
            ''' collection. The cast holds because NewRowFromBuilder makes every row of this table
            ''' typed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Default ReadOnly Property Item(ByVal index As Integer) As BrowserInfo_V1_0Row
                Get
                    Return CType(Me.Rows(index),BrowserInfo_V1_0Row)
                End Get
            End Property
            
            ''' <summary>
            ''' The four typed events are raised only after the base handling runs, and only when a
            ''' handler is attached; each wraps the base arguments in
            ''' BrowserInfo_V1_0RowChangeEvent.
            ''' </summary>
            Public Event BrowserInfo_V1_0RowChanging As BrowserInfo_V1_0RowChangeEventHandler
            
            Public Event BrowserInfo_V1_0RowChanged As BrowserInfo_V1_0RowChangeEventHandler
            
            Public Event BrowserInfo_V1_0RowDeleting As BrowserInfo_V1_0RowChangeEventHandler
            
            Public Event BrowserInfo_V1_0RowDeleted As BrowserInfo_V1_0RowChangeEventHandler
            
            ''' <summary>
            ''' Adds a detached row made by NewBrowserInfo_V1_0Row. A row that is already in a
            ''' table, or that belongs to another table, makes Rows.Add throw.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overloads Sub AddBrowserInfo_V1_0Row(ByVal row As BrowserInfo_V1_0Row)
                Me.Rows.Add(row)
            End Sub
            
            ''' <summary>
            ''' Positional add covering every column except the key, which the table assigns itself.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overloads Function AddBrowserInfo_V1_0Row( _
                        ByVal Company_ID As Integer,  _
                        ByVal DelaySecondsMin As Integer,  _
                        ByVal DelaySecondsMax As Integer,  _
                        ByVal BreakMinutesMin As Integer,  _
                        ByVal BreakMinutesMax As Integer,  _
                        ByVal LoadPagesMin As Integer,  _
                        ByVal LoadPagesMax As Integer,  _
                        ByVal ComputerName As String,  _
                        ByVal InitialURL As String,  _
                        ByVal LinkPattern As String,  _
                        ByVal ExtraClicks As Integer,  _
                        ByVal RobotModifier As Integer,  _
                        ByVal GoogleModifier As Integer,  _
                        ByVal PageType As Integer,  _
                        ByVal ClearCookies As Integer) As BrowserInfo_V1_0Row
                Dim rowBrowserInfo_V1_0Row As BrowserInfo_V1_0Row = CType(Me.NewRow,BrowserInfo_V1_0Row)
                ' The array order must match the column order in InitClass. The leading Nothing
                ' leaves BrowserID at the value auto-increment gave the new row; in an empty table
                ' the first row gets -1 and the next gets -2.
                Dim columnValuesArray() As Object = New Object() {Nothing, Company_ID, DelaySecondsMin, DelaySecondsMax, BreakMinutesMin, BreakMinutesMax, LoadPagesMin, LoadPagesMax, ComputerName, InitialURL, LinkPattern, ExtraClicks, RobotModifier, GoogleModifier, PageType, ClearCookies}
                ' Values are type-checked against the columns as they are assigned. A ComputerName
                ' or InitialURL longer than 100 characters, or a LinkPattern longer than 1000, is
                ' rejected with an exception rather than cut short.
                rowBrowserInfo_V1_0Row.ItemArray = columnValuesArray
                ' Adding enforces the BrowserID primary key; a duplicate key throws
                ' ConstraintException, and the row is not added.
                Me.Rows.Add(rowBrowserInfo_V1_0Row)
                Return rowBrowserInfo_V1_0Row
            End Function
            
            ''' <summary>
            ''' Rows.Find searches the primary key set by the constraint in InitClass and returns
            ''' Nothing when no row matches; for example, FindByBrowserID(-1) returns the first row
            ''' created locally in a new table.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function FindByBrowserID(ByVal BrowserID As Integer) As BrowserInfo_V1_0Row
                Return CType(Me.Rows.Find(New Object() {BrowserID}),BrowserInfo_V1_0Row)
            End Function
            
            ''' <summary>
            ''' Enumerates the base row collection, so For Each yields each row as Object; a loop
            ''' variable typed BrowserInfo_V1_0Row gets its cast at run time.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                Return Me.Rows.GetEnumerator
            End Function
            
            ''' <summary>
            ''' The base clone builds the copy through CreateInstance with the same schema and no
            ''' rows; InitVars then points the copy's column fields at its own columns.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overrides Function Clone() As DataTable
                Dim cln As BrowserInfo_V1_0DataTable = CType(MyBase.Clone,BrowserInfo_V1_0DataTable)
                cln.InitVars
                Return cln
            End Function
            
            ''' <summary>
            ''' The base class calls this whenever it needs a fresh table of this kind, so clones
            ''' and copies stay this typed class.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function CreateInstance() As DataTable
                Return New BrowserInfo_V1_0DataTable()
            End Function
            
            ''' <summary>
            ''' Looks each column up by name after the base has restored or cloned the columns; a
            ''' missing name leaves the field Nothing. Renaming a column in InitClass needs the same
            ''' name changed here.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub InitVars()
                Me.columnBrowserID = MyBase.Columns("BrowserID")
                Me.columnCompany_ID = MyBase.Columns("Company_ID")
                Me.columnDelaySecondsMin = MyBase.Columns("DelaySecondsMin")
                Me.columnDelaySecondsMax = MyBase.Columns("DelaySecondsMax")
                Me.columnBreakMinutesMin = MyBase.Columns("BreakMinutesMin")
                Me.columnBreakMinutesMax = MyBase.Columns("BreakMinutesMax")
                Me.columnLoadPagesMin = MyBase.Columns("LoadPagesMin")
                Me.columnLoadPagesMax = MyBase.Columns("LoadPagesMax")
                Me.columnComputerName = MyBase.Columns("ComputerName")
                Me.columnInitialURL = MyBase.Columns("InitialURL")
                Me.columnLinkPattern = MyBase.Columns("LinkPattern")
                Me.columnExtraClicks = MyBase.Columns("ExtraClicks")
                Me.columnRobotModifier = MyBase.Columns("RobotModifier")
                Me.columnGoogleModifier = MyBase.Columns("GoogleModifier")
                Me.columnPageType = MyBase.Columns("PageType")
                Me.columnClearCookies = MyBase.Columns("ClearCookies")
            End Sub
            
            ''' <summary>
            ''' Builds the sixteen columns as elements in the order that AddBrowserInfo_V1_0Row's
            ''' array relies on, then sets the key and the length limits.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Private Sub InitClass()
                Me.columnBrowserID = New DataColumn("BrowserID", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnBrowserID)
                Me.columnCompany_ID = New DataColumn("Company_ID", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnCompany_ID)
                Me.columnDelaySecondsMin = New DataColumn("DelaySecondsMin", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnDelaySecondsMin)
                Me.columnDelaySecondsMax = New DataColumn("DelaySecondsMax", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnDelaySecondsMax)
                Me.columnBreakMinutesMin = New DataColumn("BreakMinutesMin", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnBreakMinutesMin)
                Me.columnBreakMinutesMax = New DataColumn("BreakMinutesMax", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnBreakMinutesMax)
                Me.columnLoadPagesMin = New DataColumn("LoadPagesMin", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnLoadPagesMin)
                Me.columnLoadPagesMax = New DataColumn("LoadPagesMax", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnLoadPagesMax)
                Me.columnComputerName = New DataColumn("ComputerName", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnComputerName)
                Me.columnInitialURL = New DataColumn("InitialURL", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnInitialURL)
                Me.columnLinkPattern = New DataColumn("LinkPattern", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnLinkPattern)
                Me.columnExtraClicks = New DataColumn("ExtraClicks", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnExtraClicks)
                Me.columnRobotModifier = New DataColumn("RobotModifier", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRobotModifier)
                Me.columnGoogleModifier = New DataColumn("GoogleModifier", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnGoogleModifier)
                Me.columnPageType = New DataColumn("PageType", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnPageType)
                Me.columnClearCookies = New DataColumn("ClearCookies", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnClearCookies)
                ' The True argument makes BrowserID the primary key, which FindByBrowserID needs.
                Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnBrowserID}, true))
                ' With seed -1 and step -1, local rows are numbered -1, -2, -3 and so on, which
                ' stays clear of rows arriving with positive IDs.
                Me.columnBrowserID.AutoIncrement = true
                Me.columnBrowserID.AutoIncrementSeed = -1
                Me.columnBrowserID.AutoIncrementStep = -1
                ' BrowserID may never be null, and ReadOnly makes any change to it after the row
                ' joins the table throw ReadOnlyException, even through the row's setter.
                Me.columnBrowserID.AllowDBNull = false
                Me.columnBrowserID.ReadOnly = true
                Me.columnBrowserID.Unique = true
                ' Length limits in characters: ComputerName and InitialURL up to 100 each, and
                ' LinkPattern up to 1000; the integer columns have no limit.
                Me.columnComputerName.MaxLength = 100
                Me.columnInitialURL.MaxLength = 100
                Me.columnLinkPattern.MaxLength = 1000
            End Sub
            
            ''' <summary>
            ''' Returns a detached typed row; it is not counted and FindByBrowserID cannot see it
            ''' until it is added with AddBrowserInfo_V1_0Row.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function NewBrowserInfo_V1_0Row() As BrowserInfo_V1_0Row
                Return CType(Me.NewRow,BrowserInfo_V1_0Row)
            End Function
            
            ''' <summary>
            ''' Makes every row this table creates a BrowserInfo_V1_0Row, which is what lets the
            ''' typed casts elsewhere succeed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New BrowserInfo_V1_0Row(builder)
            End Function
            
            ''' <summary>
            ''' Reports the typed row class to the base class, which uses it where it needs the row
            ''' type.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function GetRowType() As System.Type
                Return GetType(BrowserInfo_V1_0Row)
            End Function
            
            ''' <summary>
            ''' The base handling runs first, then the typed event is raised if anyone subscribed;
            ''' the row cast holds because every row here is typed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowChanged(e)
                If (Not (Me.BrowserInfo_V1_0RowChangedEvent) Is Nothing) Then
                    RaiseEvent BrowserInfo_V1_0RowChanged(Me, New BrowserInfo_V1_0RowChangeEvent(CType(e.Row,BrowserInfo_V1_0Row), e.Action))
                End If
            End Sub
            
            ''' <summary>
            ''' Raised before a change is committed; base handling first, then the typed event when
            ''' subscribed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowChanging(e)
                If (Not (Me.BrowserInfo_V1_0RowChangingEvent) Is Nothing) Then
                    RaiseEvent BrowserInfo_V1_0RowChanging(Me, New BrowserInfo_V1_0RowChangeEvent(CType(e.Row,BrowserInfo_V1_0Row), e.Action))
                End If
            End Sub
            
            ''' <summary>
            ''' Raised after a row is deleted; base handling first, then the typed event when
            ''' subscribed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowDeleted(e)
                If (Not (Me.BrowserInfo_V1_0RowDeletedEvent) Is Nothing) Then
                    RaiseEvent BrowserInfo_V1_0RowDeleted(Me, New BrowserInfo_V1_0RowChangeEvent(CType(e.Row,BrowserInfo_V1_0Row), e.Action))
                End If
            End Sub
            
            ''' <summary>
            ''' Raised before a row is deleted; base handling first, then the typed event when
            ''' subscribed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowDeleting(e)
                If (Not (Me.BrowserInfo_V1_0RowDeletingEvent) Is Nothing) Then
                    RaiseEvent BrowserInfo_V1_0RowDeleting(Me, New BrowserInfo_V1_0RowChangeEvent(CType(e.Row,BrowserInfo_V1_0Row), e.Action))
                End If
            End Sub
            
            ''' <summary>
            ''' Rows.Remove deletes the row and accepts the change at once, so no Deleted row is
            ''' left behind to report.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub RemoveBrowserInfo_V1_0Row(ByVal row As BrowserInfo_V1_0Row)
                Me.Rows.Remove(row)
            End Sub
            
            ''' <summary>
            ''' Schema provider used when this table is serialized by itself. The returned type is a
            ''' sequence of optional, repeatable inline-schema elements followed by one diffgram
            ''' element, with fixed attributes naming the namespace and table class. Like the
            ''' dataset method, it adds the dataset schema to the set unless a matching copy is
            ''' found.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
                Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
                Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
                Dim ds As BrowserData = New BrowserData()
                Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
                ' The first wildcard accepts inline XML Schema elements: zero or more, since
                ' MaxOccurs Decimal.MaxValue means unbounded, with lax validation.
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                any1.MinOccurs = New Decimal(0)
                any1.MaxOccurs = Decimal.MaxValue
                any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any1)
                Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
                ' The second wildcard requires exactly one diffgram element, since MinOccurs is 1
                ' and MaxOccurs keeps its default of 1; validation is lax.
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                any2.MinOccurs = New Decimal(1)
                any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any2)
                Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
                attribute1.Name = "namespace"
                ' The fixed namespace is read from a new dataset, so it always matches the value
                ' InitClass sets.
                attribute1.FixedValue = ds.Namespace
                type.Attributes.Add(attribute1)
                Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
                attribute2.Name = "tableTypeName"
                ' The fixed type name is the class name as text, and has to change with the class
                ' name.
                attribute2.FixedValue = "BrowserInfo_V1_0DataTable"
                type.Attributes.Add(attribute2)
                type.Particle = sequence
                Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
                ' The same length and byte comparison as in GetTypedDataSetSchema decides whether
                ' the set already has this schema.
                If xs.Contains(dsSchema.TargetNamespace) Then
                    Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                    Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                    Try 
                        Dim schema As System.Xml.Schema.XmlSchema = Nothing
                        dsSchema.Write(s1)
                        Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                        Do While schemas.MoveNext
                            schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                            s2.SetLength(0)
                            schema.Write(s2)
                            If (s1.Length = s2.Length) Then
                                s1.Position = 0
                                s2.Position = 0
                                
                                Do While ((s1.Position <> s1.Length)  _
                                            AndAlso (s1.ReadByte = s2.ReadByte))
                                    
                                    
                                Loop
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
                ' No match was found, so the dataset schema is added to the caller's set.
                xs.Add(dsSchema)
                Return type
            End Function
        End Class
        
        ''' <summary>
        ''' Typed table for the URL list, with a negative auto-numbered URLInfo key and a text URL
        ''' column. It follows the same construction, rebinding, row and event pattern as the
        ''' settings table.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
         System.Serializable(),  _
         System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
        Public Class URLInfo_V1_0DataTable
            Inherits DataTable
            Implements System.Collections.IEnumerable
            
            ''' <summary>
            ''' Column fields set by InitClass or rebound by InitVars; the typed row properties read
            ''' through them.
            ''' </summary>
            Private columnURLInfo As DataColumn
            
            Private columnURL As DataColumn
            
            ''' <summary>
            ''' Names the table before InitClass, then builds the two columns and the key between
            ''' BeginInit and EndInit.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub New()
                MyBase.New
                Me.TableName = "URLInfo_V1_0"
                Me.BeginInit
                Me.InitClass
                Me.EndInit
            End Sub
            
            ''' <summary>
            ''' Empty shell holding table-level settings from a table loaded from a schema; its
            ''' columns come from the dataset's Merge. Settings are copied only when they differ
            ''' from the source's dataset.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub New(ByVal table As DataTable)
                MyBase.New
                Me.TableName = table.TableName
                If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                    Me.CaseSensitive = table.CaseSensitive
                End If
                If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                    Me.Locale = table.Locale
                End If
                If (table.Namespace <> table.DataSet.Namespace) Then
                    Me.Namespace = table.Namespace
                End If
                Me.Prefix = table.Prefix
                Me.MinimumCapacity = table.MinimumCapacity
            End Sub
            
            ''' <summary>
            ''' The base restores columns and rows from info; InitVars binds the two column fields
            ''' by name.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
                Me.InitVars
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property URLInfoColumn() As DataColumn
                Get
                    Return Me.columnURLInfo
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property URLColumn() As DataColumn
                Get
                    Return Me.columnURL
                End Get
            End Property
            
            ''' <summary>
            ''' Same value as Rows.Count; Browsable(False) keeps it out of property grids.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.ComponentModel.Browsable(false)>  _
            Public ReadOnly Property Count() As Integer
                Get
                    Return Me.Rows.Count
                End Get
            End Property
            
            ''' <summary>
            ''' Typed indexer; an index outside 0 to Count-1 throws, and the cast holds because
            ''' NewRowFromBuilder makes every row typed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Default ReadOnly Property Item(ByVal index As Integer) As URLInfo_V1_0Row
                Get
                    Return CType(Me.Rows(index),URLInfo_V1_0Row)
                End Get
            End Property
            
            ''' <summary>
            ''' The typed events are raised after the base handling, and only when a handler is
            ''' attached.
            ''' </summary>
            Public Event URLInfo_V1_0RowChanging As URLInfo_V1_0RowChangeEventHandler
            
            Public Event URLInfo_V1_0RowChanged As URLInfo_V1_0RowChangeEventHandler
            
            Public Event URLInfo_V1_0RowDeleting As URLInfo_V1_0RowChangeEventHandler
            
            Public Event URLInfo_V1_0RowDeleted As URLInfo_V1_0RowChangeEventHandler
            
            ''' <summary>
            ''' Adds a detached row made by NewURLInfo_V1_0Row; a row that is already attached makes
            ''' Rows.Add throw.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overloads Sub AddURLInfo_V1_0Row(ByVal row As URLInfo_V1_0Row)
                Me.Rows.Add(row)
            End Sub
            
            ''' <summary>
            ''' Adds a URL and returns the new row; the key comes from auto-increment.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overloads Function AddURLInfo_V1_0Row(ByVal URL As String) As URLInfo_V1_0Row
                Dim rowURLInfo_V1_0Row As URLInfo_V1_0Row = CType(Me.NewRow,URLInfo_V1_0Row)
                ' Nothing in the first slot keeps the auto-increment key; in an empty table the
                ' first URL gets URLInfo -1 and the next gets -2.
                Dim columnValuesArray() As Object = New Object() {Nothing, URL}
                rowURLInfo_V1_0Row.ItemArray = columnValuesArray
                Me.Rows.Add(rowURLInfo_V1_0Row)
                Return rowURLInfo_V1_0Row
            End Function
            
            ''' <summary>
            ''' Primary-key lookup on URLInfo; returns Nothing when no row has that value.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function FindByURLInfo(ByVal URLInfo As Integer) As URLInfo_V1_0Row
                Return CType(Me.Rows.Find(New Object() {URLInfo}),URLInfo_V1_0Row)
            End Function
            
            ''' <summary>
            ''' Yields rows as Object, as in the settings table.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                Return Me.Rows.GetEnumerator
            End Function
            
            ''' <summary>
            ''' Rebinds the clone's column fields after the base clone builds it through
            ''' CreateInstance.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overrides Function Clone() As DataTable
                Dim cln As URLInfo_V1_0DataTable = CType(MyBase.Clone,URLInfo_V1_0DataTable)
                cln.InitVars
                Return cln
            End Function
            
            ''' <summary>
            ''' Keeps clones and copies of this table typed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function CreateInstance() As DataTable
                Return New URLInfo_V1_0DataTable()
            End Function
            
            ''' <summary>
            ''' Looks up the two columns by name; a missing name leaves its field Nothing.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub InitVars()
                Me.columnURLInfo = MyBase.Columns("URLInfo")
                Me.columnURL = MyBase.Columns("URL")
            End Sub
            
            ''' <summary>
            ''' Builds the key and URL columns in the order that AddURLInfo_V1_0Row's array relies
            ''' on. Unlike BrowserID, URLInfo is not ReadOnly, so it can be changed after adding but
            ''' must stay unique. URL has no length limit and nothing stops the same URL appearing
            ''' twice.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Private Sub InitClass()
                Me.columnURLInfo = New DataColumn("URLInfo", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnURLInfo)
                Me.columnURL = New DataColumn("URL", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnURL)
                ' The True argument makes URLInfo the primary key used by FindByURLInfo.
                Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnURLInfo}, true))
                ' With seed -1 and step -1, new URL rows are numbered -1, -2, -3 and so on.
                Me.columnURLInfo.AutoIncrement = true
                Me.columnURLInfo.AutoIncrementSeed = -1
                Me.columnURLInfo.AutoIncrementStep = -1
                Me.columnURLInfo.AllowDBNull = false
                Me.columnURLInfo.Unique = true
            End Sub
            
            ''' <summary>
            ''' Returns a detached typed row that joins the table only through AddURLInfo_V1_0Row.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function NewURLInfo_V1_0Row() As URLInfo_V1_0Row
                Return CType(Me.NewRow,URLInfo_V1_0Row)
            End Function
            
            ''' <summary>
            ''' Makes every row of this table a URLInfo_V1_0Row.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New URLInfo_V1_0Row(builder)
            End Function
            
            ''' <summary>
            ''' Reports the typed row class to the base class.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function GetRowType() As System.Type
                Return GetType(URLInfo_V1_0Row)
            End Function
            
            ''' <summary>
            ''' Base handling first, then the typed event if anyone subscribed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowChanged(e)
                If (Not (Me.URLInfo_V1_0RowChangedEvent) Is Nothing) Then
                    RaiseEvent URLInfo_V1_0RowChanged(Me, New URLInfo_V1_0RowChangeEvent(CType(e.Row,URLInfo_V1_0Row), e.Action))
                End If
            End Sub
            
            ''' <summary>
            ''' Raised before a change is committed; base handling first, then the typed event when
            ''' subscribed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowChanging(e)
                If (Not (Me.URLInfo_V1_0RowChangingEvent) Is Nothing) Then
                    RaiseEvent URLInfo_V1_0RowChanging(Me, New URLInfo_V1_0RowChangeEvent(CType(e.Row,URLInfo_V1_0Row), e.Action))
                End If
            End Sub
            
            ''' <summary>
            ''' Raised after a delete; base handling first, then the typed event when subscribed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowDeleted(e)
                If (Not (Me.URLInfo_V1_0RowDeletedEvent) Is Nothing) Then
                    RaiseEvent URLInfo_V1_0RowDeleted(Me, New URLInfo_V1_0RowChangeEvent(CType(e.Row,URLInfo_V1_0Row), e.Action))
                End If
            End Sub
            
            ''' <summary>
            ''' Raised before a delete; base handling first, then the typed event when subscribed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
                MyBase.OnRowDeleting(e)
                If (Not (Me.URLInfo_V1_0RowDeletingEvent) Is Nothing) Then
                    RaiseEvent URLInfo_V1_0RowDeleting(Me, New URLInfo_V1_0RowChangeEvent(CType(e.Row,URLInfo_V1_0Row), e.Action))
                End If
            End Sub
            
            ''' <summary>
            ''' Removes the row at once and accepts the change, so nothing is left marked Deleted.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub RemoveURLInfo_V1_0Row(ByVal row As URLInfo_V1_0Row)
                Me.Rows.Remove(row)
            End Sub
            
            ''' <summary>
            ''' Schema provider for this table serialized alone. It is built the same way as the
            ''' settings table's version, differing only in the fixed tableTypeName, and adds the
            ''' dataset schema to the set unless a matching copy is found.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
                Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
                Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
                Dim ds As BrowserData = New BrowserData()
                Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                any1.MinOccurs = New Decimal(0)
                any1.MaxOccurs = Decimal.MaxValue
                any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any1)
                Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                any2.MinOccurs = New Decimal(1)
                any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any2)
                Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
                attribute1.Name = "namespace"
                ' Read from a new dataset, so it matches the namespace InitClass sets.
                attribute1.FixedValue = ds.Namespace
                type.Attributes.Add(attribute1)
                Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
                attribute2.Name = "tableTypeName"
                attribute2.FixedValue = "URLInfo_V1_0DataTable"
                type.Attributes.Add(attribute2)
                type.Particle = sequence
                Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
                ' The same length and byte comparison as in the dataset's schema provider.
                If xs.Contains(dsSchema.TargetNamespace) Then
                    Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                    Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                    Try 
                        Dim schema As System.Xml.Schema.XmlSchema = Nothing
                        dsSchema.Write(s1)
                        Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                        Do While schemas.MoveNext
                            schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                            s2.SetLength(0)
                            schema.Write(s2)
                            If (s1.Length = s2.Length) Then
                                s1.Position = 0
                                s2.Position = 0
                                
                                Do While ((s1.Position <> s1.Length)  _
                                            AndAlso (s1.ReadByte = s2.ReadByte))
                                    
                                    
                                Loop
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
                ' No matching schema was found, so the dataset schema is registered.
                xs.Add(dsSchema)
                Return type
            End Function
        End Class
        
        ''' <summary>
        ''' Typed row for the settings table. Each property reads and writes through the column
        ''' cached on its table, and the getters turn a null value into StrongTypingException. The
        ''' Is...Null and Set...Null pairs check for and store DBNull.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Class BrowserInfo_V1_0Row
            Inherits DataRow
            
            ''' <summary>
            ''' Cached owning table, whose column fields each property uses.
            ''' </summary>
            Private tableBrowserInfo_V1_0 As BrowserInfo_V1_0DataTable
            
            ''' <summary>
            ''' Only the table's NewRowFromBuilder creates these rows, so Me.Table is always the
            ''' typed settings table and the cast holds.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
                Me.tableBrowserInfo_V1_0 = CType(Me.Table,BrowserInfo_V1_0DataTable)
            End Sub
            
            ''' <summary>
            ''' No DBNull guard is needed, because the key column disallows nulls. Setting this
            ''' property on a row already in the table throws, because the column is ReadOnly.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property BrowserID() As Integer
                Get
                    Return CType(Me(Me.tableBrowserInfo_V1_0.BrowserIDColumn),Integer)
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.BrowserIDColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Reading a null value makes the Integer cast throw InvalidCastException, which is
            ''' rethrown as StrongTypingException; callers should test IsCompany_IDNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property Company_ID() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.Company_IDColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'Company_ID' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.Company_IDColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling as Company_ID; check IsDelaySecondsMinNull before reading.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property DelaySecondsMin() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.DelaySecondsMinColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'DelaySecondsMin' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.DelaySecondsMinColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsDelaySecondsMaxNull first. Nothing compares it with
            ''' DelaySecondsMin.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property DelaySecondsMax() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.DelaySecondsMaxColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'DelaySecondsMax' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.DelaySecondsMaxColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsBreakMinutesMinNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property BreakMinutesMin() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.BreakMinutesMinColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'BreakMinutesMin' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.BreakMinutesMinColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsBreakMinutesMaxNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property BreakMinutesMax() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.BreakMinutesMaxColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'BreakMinutesMax' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.BreakMinutesMaxColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsLoadPagesMinNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property LoadPagesMin() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.LoadPagesMinColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'LoadPagesMin' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.LoadPagesMinColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsLoadPagesMaxNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property LoadPagesMax() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.LoadPagesMaxColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'LoadPagesMax' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.LoadPagesMaxColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' A null value throws StrongTypingException on read. Writing more than 100 characters
            ''' is rejected by the column's length limit.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property ComputerName() As String
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.ComputerNameColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'ComputerName' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.ComputerNameColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; the column limits values to 100 characters.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property InitialURL() As String
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.InitialURLColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'InitialURL' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.InitialURLColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; the column limits values to 1000 characters.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property LinkPattern() As String
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.LinkPatternColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'LinkPattern' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.LinkPatternColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsExtraClicksNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property ExtraClicks() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.ExtraClicksColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'ExtraClicks' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.ExtraClicksColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsRobotModifierNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RobotModifier() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.RobotModifierColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'RobotModifier' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.RobotModifierColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsGoogleModifierNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property GoogleModifier() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.GoogleModifierColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'GoogleModifier' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.GoogleModifierColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsPageTypeNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property PageType() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.PageTypeColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'PageType' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.PageTypeColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Same null handling; check IsClearCookiesNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property ClearCookies() As Integer
                Get
                    Try 
                        Return CType(Me(Me.tableBrowserInfo_V1_0.ClearCookiesColumn),Integer)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'ClearCookies' in table 'BrowserInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableBrowserInfo_V1_0.ClearCookiesColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Returns True when the column holds DBNull, which is when the typed getter would
            ''' throw.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsCompany_IDNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.Company_IDColumn)
            End Function
            
            ''' <summary>
            ''' Stores DBNull; allowed because only the key column is declared non-null.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetCompany_IDNull()
                Me(Me.tableBrowserInfo_V1_0.Company_IDColumn) = System.Convert.DBNull
            End Sub
            
            ''' <summary>
            ''' Returns True when the matching getter would throw.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsDelaySecondsMinNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.DelaySecondsMinColumn)
            End Function
            
            ''' <summary>
            ''' Stores DBNull in DelaySecondsMin.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetDelaySecondsMinNull()
                Me(Me.tableBrowserInfo_V1_0.DelaySecondsMinColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsDelaySecondsMaxNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.DelaySecondsMaxColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetDelaySecondsMaxNull()
                Me(Me.tableBrowserInfo_V1_0.DelaySecondsMaxColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsBreakMinutesMinNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.BreakMinutesMinColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetBreakMinutesMinNull()
                Me(Me.tableBrowserInfo_V1_0.BreakMinutesMinColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsBreakMinutesMaxNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.BreakMinutesMaxColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetBreakMinutesMaxNull()
                Me(Me.tableBrowserInfo_V1_0.BreakMinutesMaxColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsLoadPagesMinNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.LoadPagesMinColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetLoadPagesMinNull()
                Me(Me.tableBrowserInfo_V1_0.LoadPagesMinColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsLoadPagesMaxNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.LoadPagesMaxColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetLoadPagesMaxNull()
                Me(Me.tableBrowserInfo_V1_0.LoadPagesMaxColumn) = System.Convert.DBNull
            End Sub
            
            ''' <summary>
            ''' Returns True when ComputerName holds DBNull, in which case the getter throws instead
            ''' of returning Nothing.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsComputerNameNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.ComputerNameColumn)
            End Function
            
            ''' <summary>
            ''' Stores DBNull rather than an empty string.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetComputerNameNull()
                Me(Me.tableBrowserInfo_V1_0.ComputerNameColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsInitialURLNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.InitialURLColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetInitialURLNull()
                Me(Me.tableBrowserInfo_V1_0.InitialURLColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsLinkPatternNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.LinkPatternColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetLinkPatternNull()
                Me(Me.tableBrowserInfo_V1_0.LinkPatternColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsExtraClicksNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.ExtraClicksColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetExtraClicksNull()
                Me(Me.tableBrowserInfo_V1_0.ExtraClicksColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsRobotModifierNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.RobotModifierColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetRobotModifierNull()
                Me(Me.tableBrowserInfo_V1_0.RobotModifierColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsGoogleModifierNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.GoogleModifierColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetGoogleModifierNull()
                Me(Me.tableBrowserInfo_V1_0.GoogleModifierColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsPageTypeNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.PageTypeColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetPageTypeNull()
                Me(Me.tableBrowserInfo_V1_0.PageTypeColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsClearCookiesNull() As Boolean
                Return Me.IsNull(Me.tableBrowserInfo_V1_0.ClearCookiesColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetClearCookiesNull()
                Me(Me.tableBrowserInfo_V1_0.ClearCookiesColumn) = System.Convert.DBNull
            End Sub
        End Class
        
        ''' <summary>
        ''' Typed row for the URL table: an integer key and a URL string with the same null handling
        ''' as the settings row.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Class URLInfo_V1_0Row
            Inherits DataRow
            
            ''' <summary>
            ''' Cached owning table used by both properties.
            ''' </summary>
            Private tableURLInfo_V1_0 As URLInfo_V1_0DataTable
            
            ''' <summary>
            ''' Created only through the table's NewRowFromBuilder, so the cast to the typed table
            ''' holds.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
                Me.tableURLInfo_V1_0 = CType(Me.Table,URLInfo_V1_0DataTable)
            End Sub
            
            ''' <summary>
            ''' No DBNull guard, since the key disallows nulls. Unlike BrowserID, this setter works
            ''' on attached rows, but a duplicate value breaks the unique key and throws.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property URLInfo() As Integer
                Get
                    Return CType(Me(Me.tableURLInfo_V1_0.URLInfoColumn),Integer)
                End Get
                Set
                    Me(Me.tableURLInfo_V1_0.URLInfoColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' A null URL makes the String cast fail, and that is rethrown as
            ''' StrongTypingException; test IsURLNull first.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property URL() As String
                Get
                    Try 
                        Return CType(Me(Me.tableURLInfo_V1_0.URLColumn),String)
                    Catch e As InvalidCastException
                        Throw New StrongTypingException("The value for column 'URL' in table 'URLInfo_V1_0' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableURLInfo_V1_0.URLColumn) = value
                End Set
            End Property
            
            ''' <summary>
            ''' Returns True when URL holds DBNull.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsURLNull() As Boolean
                Return Me.IsNull(Me.tableURLInfo_V1_0.URLColumn)
            End Function
            
            ''' <summary>
            ''' Stores DBNull in URL, which the column allows.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetURLNull()
                Me(Me.tableURLInfo_V1_0.URLColumn) = System.Convert.DBNull
            End Sub
        End Class
        
        ''' <summary>
        ''' Event data for the typed settings-table events, pairing the affected row with the
        ''' DataRowAction from the base event.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Class BrowserInfo_V1_0RowChangeEvent
            Inherits EventArgs
            
            Private eventRow As BrowserInfo_V1_0Row
            
            Private eventAction As DataRowAction
            
            ''' <summary>
            ''' Stores the row and action exactly as the table's On... overrides pass them.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub New(ByVal row As BrowserInfo_V1_0Row, ByVal action As DataRowAction)
                MyBase.New
                Me.eventRow = row
                Me.eventAction = action
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property Row() As BrowserInfo_V1_0Row
                Get
                    Return Me.eventRow
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property Action() As DataRowAction
                Get
                    Return Me.eventAction
                End Get
            End Property
        End Class
        
        ''' <summary>
        ''' Event data for the typed URL-table events, holding the row and its DataRowAction.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Class URLInfo_V1_0RowChangeEvent
            Inherits EventArgs
            
            Private eventRow As URLInfo_V1_0Row
            
            Private eventAction As DataRowAction
            
            ''' <summary>
            ''' Stores the row and action as passed by the URL table's On... overrides.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub New(ByVal row As URLInfo_V1_0Row, ByVal action As DataRowAction)
                MyBase.New
                Me.eventRow = row
                Me.eventAction = action
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property Row() As URLInfo_V1_0Row
                Get
                    Return Me.eventRow
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property Action() As DataRowAction
                Get
                    Return Me.eventAction
                End Get
            End Property
        End Class
        
        ''' <summary>
        ''' Handler signature for the four settings-table events; sender is the raising table.
        ''' </summary>
        Public Delegate Sub BrowserInfo_V1_0RowChangeEventHandler(ByVal sender As Object, ByVal e As BrowserInfo_V1_0RowChangeEvent)
        
        ''' <summary>
        ''' Handler signature for the four URL-table events; sender is the raising table.
        ''' </summary>
        Public Delegate Sub URLInfo_V1_0RowChangeEventHandler(ByVal sender As Object, ByVal e As URLInfo_V1_0RowChangeEvent)
        
    End Class
    
End Namespace
