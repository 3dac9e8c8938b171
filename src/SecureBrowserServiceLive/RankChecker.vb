Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization

Namespace SecureBrowserServiceLive
    
    ''' <summary>
    ''' Typed DataSet that holds the single ListingRanks table. It builds its schema in InitClass
    ''' and keeps a typed reference to that table in tableListingRanks. Construction,
    ''' deserialization, cloning and XML reading all end by rebinding that reference through
    ''' InitVars, so the ListingRanks property always points at the table object actually stored in
    ''' Tables.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.ComponentModel.ToolboxItem(true),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
     System.Xml.Serialization.XmlRootAttribute("RankChecker"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
    Public Class RankChecker
        Inherits DataSet
        
        ''' <summary>
        ''' Typed shortcut to the table stored in MyBase.Tables under the name ListingRanks.
        ''' Whenever that table object is replaced or removed, this field goes stale until InitVars
        ''' looks it up again, and the ListingRanks property returns whatever this field holds.
        ''' </summary>
        Private tableListingRanks As ListingRanksDataTable
        
        ''' <summary>
        ''' Backing store for the overridden SchemaSerializationMode property; starts as
        ''' IncludeSchema, InitClass sets the same value again, and Clone copies it to the new
        ''' instance.
        ''' </summary>
        Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        
        ''' <summary>
        ''' Builds an empty set with its one table. InitClass runs between BeginInit and EndInit, so
        ''' the schema is set up as a single initialization step.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.BeginInit
            Me.InitClass
            ' One handler instance serves both the table and relation collections. SchemaChanged
            ' reacts only to removals, so the table that InitClass has just added never triggers
            ' it.
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Rebuilds a set from serialized data. The base call passes false for its
        ''' schema-construction flag, which leaves building the schema to this constructor along one
        ''' of two paths.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context, false)
            ' In the binary path the base has already restored the tables. InitVars(False) only
            ' re-finds the typed table field and does not rebind the table's column fields, then
            ' the schema handlers are attached and the constructor returns early.
            If (Me.IsBinarySerialized(info, context) = true) Then
                Me.InitVars(false)
                Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
                AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
                AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
                Return
            End If
            ' The schema arrives as XSD text under the XmlSchema entry. The XML branches below
            ' parse it and then GetSerializationData loads the rows into it.
            Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
            ' With IncludeSchema, the XSD is read into a throwaway plain DataSet first, so that
            ' ListingRanks can be recreated as a typed table rather than a plain DataTable.
            If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
                Dim ds As DataSet = New DataSet()
                ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
                ' When the incoming schema has no ListingRanks table, no typed table is added.
                ' InitVars then leaves tableListingRanks as Nothing, so the ListingRanks property
                ' returns Nothing.
                If (Not (ds.Tables("ListingRanks")) Is Nothing) Then
                    ' The copy constructor carries over only the name and settings, not columns.
                    ' The typed table is added before Merge so that Merge finds an existing table
                    ' named ListingRanks and adds the missing columns to it instead of creating an
                    ' untyped table.
                    MyBase.Tables.Add(New ListingRanksDataTable(ds.Tables("ListingRanks")))
                End If
                ' Data-set-level settings are copied before Merge, so constraints, locale and case
                ' rules match the stream when the columns arrive.
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                ' MissingSchemaAction.Add lets Merge add every column and table the plain set has
                ' but this one lacks. The False argument means incoming values are not protected
                ' against overwrite (preserveChanges is off).
                Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
                ' Columns exist only after Merge, so InitVars must come after it to bind the
                ' table's column fields to them.
                Me.InitVars
            Else
                ' With ExcludeSchema, the XSD is read straight into this instance without the
                ' typed-table substitution above.
                Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            End If
            ' Row data is loaded only once a schema is in place, because the rows need the columns
            ' to land in.
            Me.GetSerializationData(info, context)
            Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        End Sub
        
        ''' <summary>
        ''' Typed access to the table. It returns the cached field, not a fresh lookup in Tables.
        ''' Browsable(False) keeps it out of property grids.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false),  _
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
        Public ReadOnly Property ListingRanks() As ListingRanksDataTable
            Get
                Return Me.tableListingRanks
            End Get
        End Property
        
        ''' <summary>
        ''' Stores the mode in this class's own field, so it survives Clone, which copies it
        ''' explicitly.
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
        ''' Shadows the base collection only to change its designer visibility to Hidden. It returns
        ''' the very same collection object.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
        Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
            Get
                Return MyBase.Tables
            End Get
        End Property
        
        ''' <summary>
        ''' Same as Tables: hidden from designer serialization, but the same collection as the base.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
        Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
            Get
                Return MyBase.Relations
            End Get
        End Property
        
        ''' <summary>
        ''' Hook through which the base DataSet asks a derived set to build its own schema. It
        ''' reruns the same InitClass as the public constructor, so both produce an identical
        ''' schema.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub InitializeDerivedDataSet()
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As DataSet
            ' The cast relies on the base Clone creating an instance of this same type. The clone
            ' holds new table objects, so InitVars must rebind its fields or they would be left
            ' unset.
            Dim cln As RankChecker = CType(MyBase.Clone,RankChecker)
            cln.InitVars
            cln.SchemaSerializationMode = Me.SchemaSerializationMode
            Return cln
        End Function
        
        ''' <summary>
        ''' Returning False stops designer serialization of the Tables collection; the table is
        ''' reached through ListingRanks instead.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function ShouldSerializeTables() As Boolean
            Return false
        End Function
        
        ''' <summary>
        ''' Returning False likewise stops designer serialization of the empty Relations collection.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function ShouldSerializeRelations() As Boolean
            Return false
        End Function
        
        ''' <summary>
        ''' Loads this set from XML. It follows the same two paths as the deserialization
        ''' constructor, except that it reads whole XML documents rather than serialization entries.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
            If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
                ' Reset clears existing tables first. Without it, adding a second table named
                ' ListingRanks below would fail with a duplicate-name error.
                Me.Reset
                Dim ds As DataSet = New DataSet()
                ' The plain set reads both schema and data, so after the typed table is added,
                ' Merge brings in the rows as well as the columns.
                ds.ReadXml(reader)
                If (Not (ds.Tables("ListingRanks")) Is Nothing) Then
                    MyBase.Tables.Add(New ListingRanksDataTable(ds.Tables("ListingRanks")))
                End If
                Me.DataSetName = ds.DataSetName
                Me.Prefix = ds.Prefix
                Me.Namespace = ds.Namespace
                Me.Locale = ds.Locale
                Me.CaseSensitive = ds.CaseSensitive
                Me.EnforceConstraints = ds.EnforceConstraints
                Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
                Me.InitVars
            Else
                ' Without an inline schema, ReadXml fills the existing tables directly, and
                ' InitVars then refreshes both the table field and the column fields.
                Me.ReadXml(reader)
                Me.InitVars
            End If
        End Sub
        
        ''' <summary>
        ''' Produces this set's schema as an XmlSchema object by writing the XSD to memory and
        ''' parsing it back.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
            Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
            Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
            ' The writer leaves the stream positioned at its end. Rewinding to 0 is what lets
            ' XmlSchema.Read see the content instead of an empty remainder.
            stream.Position = 0
            Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
        End Function
        
        ''' <summary>
        ''' Full rebind: the table field and that table's column fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Overloads Sub InitVars()
            Me.InitVars(true)
        End Sub
        
        ''' <summary>
        ''' Looks the table up by name, so a table named ListingRanks must exist as a
        ''' ListingRanksDataTable. A plain DataTable under that name makes the CType throw, and no
        ''' such table leaves the field as Nothing. When initTable is False, only the data-set field
        ''' is refreshed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Overloads Sub InitVars(ByVal initTable As Boolean)
            Me.tableListingRanks = CType(MyBase.Tables("ListingRanks"),ListingRanksDataTable)
            If (initTable = true) Then
                If (Not (Me.tableListingRanks) Is Nothing) Then
                    Me.tableListingRanks.InitVars
                End If
            End If
        End Sub
        
        ''' <summary>
        ''' Defines the complete schema for a new set: its name, XML namespace, constraint
        ''' enforcement and the single typed table. Only the public constructor and
        ''' InitializeDerivedDataSet call it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.DataSetName = "RankChecker"
            Me.Prefix = ""
            Me.Namespace = "http://tempuri.org/RankChecker.xsd"
            ' With constraints enforced, the table's primary key on TableID is checked on every
            ' add or edit, so a duplicate TableID throws at once.
            Me.EnforceConstraints = true
            Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
            Me.tableListingRanks = New ListingRanksDataTable()
            MyBase.Tables.Add(Me.tableListingRanks)
        End Sub
        
        ''' <summary>
        ''' Designer hook that returns False so the ListingRanks table is not written out as a
        ''' separate designer property.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function ShouldSerializeListingRanks() As Boolean
            Return false
        End Function
        
        ''' <summary>
        ''' Any removal from Tables or Relations triggers a full InitVars. For example, after
        ''' Tables.Remove("ListingRanks") the ListingRanks property returns Nothing. Additions are
        ''' ignored, so a table added later is not picked up until something calls InitVars.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
            If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
                Me.InitVars
            End If
        End Sub
        
        ''' <summary>
        ''' Schema provider named in XmlSchemaProvider on the class. It returns a complex type that
        ''' accepts any element from this set's namespace, and it makes sure this set's XSD is in
        ''' xs, adding it only when no schema there serializes to the same bytes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            ' A throwaway instance is built only to read its namespace and its schema.
            Dim ds As RankChecker = New RankChecker()
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any.Namespace = ds.Namespace
            sequence.Items.Add(any)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' If xs holds nothing for this namespace, the comparison is skipped and the schema is
            ' added directly.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try 
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    ' This set's schema is written once into s1. Each candidate is written into
                    ' s2, which is truncated first so an earlier, longer candidate leaves no
                    ' trailing bytes.
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Lengths are compared first, so candidates of a different size are
                        ' rejected without reading any bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Reads both streams byte by byte in step. The loop stops at the end
                            ' of s1 or as soon as a pair that was read differs.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as a match. The existing schema is
                            ' kept and nothing is added, so xs never gets this namespace twice
                            ' through this path.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both streams whether the loop returns early, ends
                    ' normally or throws.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' No equal schema was found (or none existed for the namespace), so this one is added
            ' to the set.
            xs.Add(dsSchema)
            Return type
        End Function
        
        ''' <summary>
        ''' Signature of the four typed row events; the arguments carry the row already cast to
        ''' ListingRanksRow.
        ''' </summary>
        Public Delegate Sub ListingRanksRowChangeEventHandler(ByVal sender As Object, ByVal e As ListingRanksRowChangeEvent)
        
        ''' <summary>
        ''' Typed table with sixteen columns. Each column is cached in a field that InitClass sets
        ''' when the table is built and InitVars sets after cloning or deserialization. Typed row
        ''' events are raised on top of the base DataTable events, and every row it creates is a
        ''' ListingRanksRow.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
         System.Serializable(),  _
         System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
        Public Class ListingRanksDataTable
            Inherits DataTable
            Implements System.Collections.IEnumerable
            
            ''' <summary>
            ''' Column fields: each caches the DataColumn of the same name, and the row properties
            ''' read and write through them. They must point at columns of this very table instance.
            ''' </summary>
            Private columnTableID As DataColumn
            
            Private columnListingID As DataColumn
            
            Private columnListingAddressOne As DataColumn
            
            Private columnListingCity As DataColumn
            
            Private columnListingState As DataColumn
            
            Private columnListingZip As DataColumn
            
            ''' <summary>
            ''' RankLimit and WaitTime are Integer columns, so their row getters return Integer and
            ''' throw on DBNull.
            ''' </summary>
            Private columnRankLimit As DataColumn
            
            Private columnLinkDiv As DataColumn
            
            Private columnWaitTime As DataColumn
            
            Private columnGoogleURL As DataColumn
            
            Private columnRankURL As DataColumn
            
            ''' <summary>
            ''' The rank columns are typed String, so values come back as stored text. Callers must
            ''' convert them themselves to compare ranks numerically.
            ''' </summary>
            Private columnRankTaro As DataColumn
            
            Private columnRankRealtor As DataColumn
            
            Private columnRankTrulia As DataColumn
            
            Private columnRankZillow As DataColumn
            
            Private columnRankHomes As DataColumn
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub New()
                ' TableName is set before InitClass, so the table is named ListingRanks before any
                ' columns are added.
                MyBase.New
                Me.TableName = "ListingRanks"
                Me.BeginInit
                Me.InitClass
                Me.EndInit
            End Sub
            
            ''' <summary>
            ''' Copy constructor used by RankChecker when it rebuilds from XML. It copies name and
            ''' settings only; columns come later through Merge. The source must belong to a
            ''' DataSet, because its DataSet properties are read.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub New(ByVal table As DataTable)
                MyBase.New
                Me.TableName = table.TableName
                ' Case sensitivity, locale and namespace are set only where the source table
                ' differs from its own data set, so in every other case the table keeps inheriting
                ' them from the set it joins.
                If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                    Me.CaseSensitive = table.CaseSensitive
                End If
                ' Locales are compared by their culture names, so two separate CultureInfo objects
                ' for the same culture count as equal and nothing is set.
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
            ''' Once the base has restored the columns from serialization data, InitVars binds the
            ''' column fields to them so the row properties work.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
                Me.InitVars
            End Sub
            
            ''' <summary>
            ''' Column accessors return the cached fields. The row class reaches every cell through
            ''' these, so a field bound to the wrong column would misroute reads and writes.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property TableIDColumn() As DataColumn
                Get
                    Return Me.columnTableID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property ListingIDColumn() As DataColumn
                Get
                    Return Me.columnListingID
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property ListingAddressOneColumn() As DataColumn
                Get
                    Return Me.columnListingAddressOne
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property ListingCityColumn() As DataColumn
                Get
                    Return Me.columnListingCity
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property ListingStateColumn() As DataColumn
                Get
                    Return Me.columnListingState
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property ListingZipColumn() As DataColumn
                Get
                    Return Me.columnListingZip
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RankLimitColumn() As DataColumn
                Get
                    Return Me.columnRankLimit
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property LinkDivColumn() As DataColumn
                Get
                    Return Me.columnLinkDiv
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property WaitTimeColumn() As DataColumn
                Get
                    Return Me.columnWaitTime
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property GoogleURLColumn() As DataColumn
                Get
                    Return Me.columnGoogleURL
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RankURLColumn() As DataColumn
                Get
                    Return Me.columnRankURL
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RankTaroColumn() As DataColumn
                Get
                    Return Me.columnRankTaro
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RankRealtorColumn() As DataColumn
                Get
                    Return Me.columnRankRealtor
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RankTruliaColumn() As DataColumn
                Get
                    Return Me.columnRankTrulia
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RankZillowColumn() As DataColumn
                Get
                    Return Me.columnRankZillow
                End Get
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property RankHomesColumn() As DataColumn
                Get
                    Return Me.columnRankHomes
                End Get
            End Property
            
            ''' <summary>
            ''' Equals Rows.Count, which also counts rows marked Deleted until their changes are
            ''' accepted.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
             System.ComponentModel.Browsable(false)>  _
            Public ReadOnly Property Count() As Integer
                Get
                    Return Me.Rows.Count
                End Get
            End Property
            
            ''' <summary>
            ''' Index-based access, cast to the typed row. An index outside 0 to Count - 1 throws
            ''' rather than returning Nothing.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Default ReadOnly Property Item(ByVal index As Integer) As ListingRanksRow
                Get
                    Return CType(Me.Rows(index),ListingRanksRow)
                End Get
            End Property
            
            ''' <summary>
            ''' The four typed events are raised by the OnRow overrides below, after the matching
            ''' base event has been raised.
            ''' </summary>
            Public Event ListingRanksRowChanging As ListingRanksRowChangeEventHandler
            
            Public Event ListingRanksRowChanged As ListingRanksRowChangeEventHandler
            
            Public Event ListingRanksRowDeleting As ListingRanksRowChangeEventHandler
            
            Public Event ListingRanksRowDeleted As ListingRanksRowChangeEventHandler
            
            ''' <summary>
            ''' Adds a row built with NewListingRanksRow. A row that already belongs to this or
            ''' another table is rejected by Rows.Add.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overloads Sub AddListingRanksRow(ByVal row As ListingRanksRow)
                Me.Rows.Add(row)
            End Sub
            
            ''' <summary>
            ''' Creates, fills and attaches a row in one call, and returns it so the caller can read
            ''' the TableID it was given.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overloads Function AddListingRanksRow( _
                        ByVal ListingID As Integer,  _
                        ByVal ListingAddressOne As String,  _
                        ByVal ListingCity As String,  _
                        ByVal ListingState As String,  _
                        ByVal ListingZip As String,  _
                        ByVal RankLimit As Integer,  _
                        ByVal LinkDiv As String,  _
                        ByVal WaitTime As Integer,  _
                        ByVal GoogleURL As String,  _
                        ByVal RankURL As String,  _
                        ByVal RankTaro As String,  _
                        ByVal RankRealtor As String,  _
                        ByVal RankTrulia As String,  _
                        ByVal RankZillow As String,  _
                        ByVal RankHomes As String) As ListingRanksRow
                ' NewRow goes through NewRowFromBuilder, which is why this cast always succeeds.
                Dim rowListingRanksRow As ListingRanksRow = CType(Me.NewRow,ListingRanksRow)
                ' The array order must match the column order in InitClass. The leading Nothing
                ' sits in the TableID slot, and since ItemArray leaves a column unchanged when
                ' given Nothing, the auto-increment value stays: the first row added gets -1, the
                ' next -2.
                Dim columnValuesArray() As Object = New Object() {Nothing, ListingID, ListingAddressOne, ListingCity, ListingState, ListingZip, RankLimit, LinkDiv, WaitTime, GoogleURL, RankURL, RankTaro, RankRealtor, RankTrulia, RankZillow, RankHomes}
                rowListingRanksRow.ItemArray = columnValuesArray
                Me.Rows.Add(rowListingRanksRow)
                Return rowListingRanksRow
            End Function
            
            ''' <summary>
            ''' Relies on the primary key that InitClass creates on TableID. It returns Nothing when
            ''' no row has that key; for example, FindByTableID(-1) returns the first row added
            ''' through the auto-increment.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function FindByTableID(ByVal TableID As Integer) As ListingRanksRow
                Return CType(Me.Rows.Find(New Object() {TableID}),ListingRanksRow)
            End Function
            
            ''' <summary>
            ''' Enumerates Rows. The items are typed as Object and are ListingRanksRow instances,
            ''' Deleted ones included.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
                Return Me.Rows.GetEnumerator
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Overrides Function Clone() As DataTable
                ' The base Clone copies the schema into a new table from CreateInstance, so the
                ' cast holds. InitVars then binds the copy's fields to its own columns.
                Dim cln As ListingRanksDataTable = CType(MyBase.Clone,ListingRanksDataTable)
                cln.InitVars
                Return cln
            End Function
            
            ''' <summary>
            ''' Called by the base whenever it needs a new table of this kind, for example in Clone,
            ''' so copies stay typed.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function CreateInstance() As DataTable
                Return New ListingRanksDataTable()
            End Function
            
            ''' <summary>
            ''' Rebinds every field by column name. A column missing under its exact name leaves its
            ''' field as Nothing, and the row properties for it then fail.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub InitVars()
                Me.columnTableID = MyBase.Columns("TableID")
                Me.columnListingID = MyBase.Columns("ListingID")
                Me.columnListingAddressOne = MyBase.Columns("ListingAddressOne")
                Me.columnListingCity = MyBase.Columns("ListingCity")
                Me.columnListingState = MyBase.Columns("ListingState")
                Me.columnListingZip = MyBase.Columns("ListingZip")
                Me.columnRankLimit = MyBase.Columns("RankLimit")
                Me.columnLinkDiv = MyBase.Columns("LinkDiv")
                Me.columnWaitTime = MyBase.Columns("WaitTime")
                Me.columnGoogleURL = MyBase.Columns("GoogleURL")
                Me.columnRankURL = MyBase.Columns("RankURL")
                Me.columnRankTaro = MyBase.Columns("RankTaro")
                Me.columnRankRealtor = MyBase.Columns("RankRealtor")
                Me.columnRankTrulia = MyBase.Columns("RankTrulia")
                Me.columnRankZillow = MyBase.Columns("RankZillow")
                Me.columnRankHomes = MyBase.Columns("RankHomes")
            End Sub
            
            ''' <summary>
            ''' Creates the columns in the order that fixes ItemArray positions, then makes TableID
            ''' the primary key.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Private Sub InitClass()
                Me.columnTableID = New DataColumn("TableID", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnTableID)
                Me.columnListingID = New DataColumn("ListingID", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnListingID)
                Me.columnListingAddressOne = New DataColumn("ListingAddressOne", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnListingAddressOne)
                Me.columnListingCity = New DataColumn("ListingCity", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnListingCity)
                Me.columnListingState = New DataColumn("ListingState", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnListingState)
                Me.columnListingZip = New DataColumn("ListingZip", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnListingZip)
                Me.columnRankLimit = New DataColumn("RankLimit", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRankLimit)
                Me.columnLinkDiv = New DataColumn("LinkDiv", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnLinkDiv)
                Me.columnWaitTime = New DataColumn("WaitTime", GetType(Integer), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnWaitTime)
                Me.columnGoogleURL = New DataColumn("GoogleURL", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnGoogleURL)
                Me.columnRankURL = New DataColumn("RankURL", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRankURL)
                Me.columnRankTaro = New DataColumn("RankTaro", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRankTaro)
                Me.columnRankRealtor = New DataColumn("RankRealtor", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRankRealtor)
                Me.columnRankTrulia = New DataColumn("RankTrulia", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRankTrulia)
                Me.columnRankZillow = New DataColumn("RankZillow", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRankZillow)
                Me.columnRankHomes = New DataColumn("RankHomes", GetType(String), Nothing, System.Data.MappingType.Element)
                MyBase.Columns.Add(Me.columnRankHomes)
                ' The True argument marks the constraint as the primary key. This is what lets
                ' Rows.Find, and so FindByTableID, work.
                Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnTableID}, true))
                Me.columnTableID.AutoIncrement = true
                ' A seed of -1 with a step of -1 makes keys created locally run -1, -2, -3 and so
                ' on. They stay negative and cannot clash with positive TableID values loaded from
                ' elsewhere.
                Me.columnTableID.AutoIncrementSeed = -1
                Me.columnTableID.AutoIncrementStep = -1
                ' TableID must always have a value. The Unique flag matches the primary-key
                ' constraint added above.
                Me.columnTableID.AllowDBNull = false
                Me.columnTableID.Unique = true
            End Sub
            
            ''' <summary>
            ''' Returns a detached row that is not yet in Rows. It joins the table only through
            ''' AddListingRanksRow.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function NewListingRanksRow() As ListingRanksRow
                Return CType(Me.NewRow,ListingRanksRow)
            End Function
            
            ''' <summary>
            ''' Every row the table creates comes through here as a ListingRanksRow, which is what
            ''' the casts in Item, NewListingRanksRow and the event overrides rely on.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New ListingRanksRow(builder)
            End Function
            
            ''' <summary>
            ''' Reports the row class to the base so that row arrays it builds are typed as
            ''' ListingRanksRow.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Function GetRowType() As System.Type
                Return GetType(ListingRanksRow)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
                ' The base event is raised first. The typed event is raised only when its hidden
                ' backing delegate shows at least one handler, so no event object is built for an
                ' empty list.
                MyBase.OnRowChanged(e)
                If (Not (Me.ListingRanksRowChangedEvent) Is Nothing) Then
                    RaiseEvent ListingRanksRowChanged(Me, New ListingRanksRowChangeEvent(CType(e.Row,ListingRanksRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
                ' Same order as OnRowChanged: base event first, then the typed Changing event with
                ' the row and its action.
                MyBase.OnRowChanging(e)
                If (Not (Me.ListingRanksRowChangingEvent) Is Nothing) Then
                    RaiseEvent ListingRanksRowChanging(Me, New ListingRanksRowChangeEvent(CType(e.Row,ListingRanksRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
                ' Raised after the base Deleted event. The row passed is the deleted row itself.
                MyBase.OnRowDeleted(e)
                If (Not (Me.ListingRanksRowDeletedEvent) Is Nothing) Then
                    RaiseEvent ListingRanksRowDeleted(Me, New ListingRanksRowChangeEvent(CType(e.Row,ListingRanksRow), e.Action))
                End If
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
                ' Raised after the base Deleting event, while the row is still in its pre-delete
                ' state.
                MyBase.OnRowDeleting(e)
                If (Not (Me.ListingRanksRowDeletingEvent) Is Nothing) Then
                    RaiseEvent ListingRanksRowDeleting(Me, New ListingRanksRowChangeEvent(CType(e.Row,ListingRanksRow), e.Action))
                End If
            End Sub
            
            ''' <summary>
            ''' Rows.Remove takes the row out of the collection entirely rather than marking it
            ''' Deleted, so it no longer appears in Rows.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub RemoveListingRanksRow(ByVal row As ListingRanksRow)
                Me.Rows.Remove(row)
            End Sub
            
            ''' <summary>
            ''' Schema provider for the table on its own. It describes the element as an optional
            ''' inline XSD followed by one diffgram element, and adds the owning data set's schema
            ''' to xs unless an identical one is already there.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
                Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
                Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
                Dim ds As RankChecker = New RankChecker()
                Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
                ' Any number of XML Schema elements, including none, with lax validation, so the
                ' inline schema may be present or absent.
                any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                any1.MinOccurs = New Decimal(0)
                any1.MaxOccurs = Decimal.MaxValue
                any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any1)
                Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
                ' MinOccurs 1 with the default MaxOccurs of 1 requires exactly one diffgram
                ' element, which carries the row data.
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                any2.MinOccurs = New Decimal(1)
                any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
                sequence.Items.Add(any2)
                Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
                attribute1.Name = "namespace"
                ' The fixed namespace and tableTypeName attributes tie the schema type to this
                ' data set's namespace and to the ListingRanksDataTable type.
                attribute1.FixedValue = ds.Namespace
                type.Attributes.Add(attribute1)
                Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
                attribute2.Name = "tableTypeName"
                attribute2.FixedValue = "ListingRanksDataTable"
                type.Attributes.Add(attribute2)
                type.Particle = sequence
                ' The same byte-for-byte comparison as GetTypedDataSetSchema, against the whole
                ' data set's schema.
                Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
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
                ' No equal schema is registered for this namespace, so the data set's schema is
                ' added here.
                xs.Add(dsSchema)
                Return type
            End Function
        End Class
        
        ''' <summary>
        ''' Typed row whose properties read and write cells through the owning table's column
        ''' properties. Getters for nullable columns turn a DBNull conversion failure into
        ''' StrongTypingException; the Is...Null and Set...Null pairs test and write DBNull
        ''' explicitly.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Class ListingRanksRow
            Inherits DataRow
            
            ''' <summary>
            ''' Owning typed table, cached once in the constructor and used by every accessor to
            ''' reach its columns.
            ''' </summary>
            Private tableListingRanks As ListingRanksDataTable
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
                Me.tableListingRanks = CType(Me.Table,ListingRanksDataTable)
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property TableID() As Integer
                Get
                    ' No DBNull guard here, because TableID does not allow nulls. Changing it must
                    ' keep it unique, or the primary-key constraint throws.
                    Return CType(Me(Me.tableListingRanks.TableIDColumn),Integer)
                End Get
                Set
                    Me(Me.tableListingRanks.TableIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property ListingID() As Integer
                Get
                    ' Converting DBNull to Integer throws InvalidCastException. The getter
                    ' rethrows it as StrongTypingException with the original exception inside, so
                    ' check IsListingIDNull before reading.
                    Try 
                        Return CType(Me(Me.tableListingRanks.ListingIDColumn),Integer)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'ListingID' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.ListingIDColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property ListingAddressOne() As String
                Get
                    ' A DBNull cell fails the String conversion and surfaces as
                    ' StrongTypingException rather than Nothing.
                    Try 
                        Return CType(Me(Me.tableListingRanks.ListingAddressOneColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'ListingAddressOne' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    ' The DataRow indexer stores Nothing as DBNull, so assigning Nothing has the
                    ' same effect as SetListingAddressOneNull.
                    Me(Me.tableListingRanks.ListingAddressOneColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property ListingCity() As String
                Get
                    ' Same DBNull-to-StrongTypingException rule as the other nullable string
                    ' columns.
                    Try 
                        Return CType(Me(Me.tableListingRanks.ListingCityColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'ListingCity' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.ListingCityColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property ListingState() As String
                Get
                    ' Same DBNull rule; test with IsListingStateNull first.
                    Try 
                        Return CType(Me(Me.tableListingRanks.ListingStateColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'ListingState' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.ListingStateColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property ListingZip() As String
                Get
                    ' ListingZip is a String column, so the value comes back exactly as stored
                    ' text, without any numeric parsing.
                    Try 
                        Return CType(Me(Me.tableListingRanks.ListingZipColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'ListingZip' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.ListingZipColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RankLimit() As Integer
                Get
                    Try 
                        ' Integer column: DBNull fails the cast and is reported as
                        ' StrongTypingException for RankLimit.
                        Return CType(Me(Me.tableListingRanks.RankLimitColumn),Integer)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'RankLimit' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    ' Each assignment goes through the row indexer, so for a row already in the
                    ' table it raises the Changing and Changed events.
                    Me(Me.tableListingRanks.RankLimitColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property LinkDiv() As String
                Get
                    Try 
                        ' Same DBNull rule as the other String columns.
                        Return CType(Me(Me.tableListingRanks.LinkDivColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'LinkDiv' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.LinkDivColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property WaitTime() As Integer
                Get
                    Try 
                        ' Integer column with the same DBNull handling as RankLimit.
                        Return CType(Me(Me.tableListingRanks.WaitTimeColumn),Integer)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'WaitTime' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.WaitTimeColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property GoogleURL() As String
                Get
                    Try 
                        ' Returns the stored text unchanged. DBNull becomes StrongTypingException.
                        Return CType(Me(Me.tableListingRanks.GoogleURLColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'GoogleURL' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.GoogleURLColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RankURL() As String
                Get
                    Try 
                        ' Same DBNull rule; IsRankURLNull tells a missing value apart before
                        ' reading.
                        Return CType(Me(Me.tableListingRanks.RankURLColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'RankURL' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.RankURLColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RankTaro() As String
                Get
                    Try 
                        ' Rank values are strings, so the getter returns text, and DBNull surfaces
                        ' as StrongTypingException.
                        Return CType(Me(Me.tableListingRanks.RankTaroColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'RankTaro' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.RankTaroColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RankRealtor() As String
                Get
                    Try 
                        ' Same as RankTaro: text result, with a DBNull guard through the
                        ' exception.
                        Return CType(Me(Me.tableListingRanks.RankRealtorColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'RankRealtor' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.RankRealtorColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RankTrulia() As String
                Get
                    Try 
                        ' Same string and DBNull handling as the other rank columns.
                        Return CType(Me(Me.tableListingRanks.RankTruliaColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'RankTrulia' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.RankTruliaColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RankZillow() As String
                Get
                    Try 
                        ' Same string and DBNull handling as the other rank columns.
                        Return CType(Me(Me.tableListingRanks.RankZillowColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'RankZillow' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.RankZillowColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Property RankHomes() As String
                Get
                    Try 
                        ' Last rank column, with the same string and DBNull handling.
                        Return CType(Me(Me.tableListingRanks.RankHomesColumn),String)
                    Catch e As System.InvalidCastException
                        Throw New StrongTypingException("The value for column 'RankHomes' in table 'ListingRanks' is DBNull.", e)
                    End Try
                End Get
                Set
                    Me(Me.tableListingRanks.RankHomesColumn) = value
                End Set
            End Property
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsListingIDNull() As Boolean
                ' Tests the cell for DBNull without any exception, so it is the check to make
                ' before calling the ListingID getter.
                Return Me.IsNull(Me.tableListingRanks.ListingIDColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetListingIDNull()
                ' Writes DBNull into the cell; the ListingID getter then throws until a new value
                ' is assigned.
                Me(Me.tableListingRanks.ListingIDColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsListingAddressOneNull() As Boolean
                ' Null test for ListingAddressOne that avoids the getter's exception.
                Return Me.IsNull(Me.tableListingRanks.ListingAddressOneColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetListingAddressOneNull()
                ' Clears ListingAddressOne to DBNull, the same result as assigning Nothing through
                ' the property.
                Me(Me.tableListingRanks.ListingAddressOneColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsListingCityNull() As Boolean
                ' Null test for ListingCity.
                Return Me.IsNull(Me.tableListingRanks.ListingCityColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetListingCityNull()
                ' Clears ListingCity to DBNull.
                Me(Me.tableListingRanks.ListingCityColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsListingStateNull() As Boolean
                ' Null test for ListingState.
                Return Me.IsNull(Me.tableListingRanks.ListingStateColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetListingStateNull()
                ' Clears ListingState to DBNull.
                Me(Me.tableListingRanks.ListingStateColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsListingZipNull() As Boolean
                ' Null test for ListingZip.
                Return Me.IsNull(Me.tableListingRanks.ListingZipColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetListingZipNull()
                ' Clears ListingZip to DBNull.
                Me(Me.tableListingRanks.ListingZipColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsRankLimitNull() As Boolean
                ' Needed before reading RankLimit, because an Integer property cannot return
                ' Nothing for a missing value.
                Return Me.IsNull(Me.tableListingRanks.RankLimitColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetRankLimitNull()
                ' Integer properties cannot hold Nothing, so this is the way to empty RankLimit.
                Me(Me.tableListingRanks.RankLimitColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsLinkDivNull() As Boolean
                Return Me.IsNull(Me.tableListingRanks.LinkDivColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetLinkDivNull()
                Me(Me.tableListingRanks.LinkDivColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsWaitTimeNull() As Boolean
                ' Null test for WaitTime, needed before the Integer getter for the same reason as
                ' RankLimit.
                Return Me.IsNull(Me.tableListingRanks.WaitTimeColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetWaitTimeNull()
                ' Empties the WaitTime cell, which an Integer assignment cannot do.
                Me(Me.tableListingRanks.WaitTimeColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsGoogleURLNull() As Boolean
                ' Null test for GoogleURL.
                Return Me.IsNull(Me.tableListingRanks.GoogleURLColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetGoogleURLNull()
                ' Clears GoogleURL to DBNull.
                Me(Me.tableListingRanks.GoogleURLColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsRankURLNull() As Boolean
                ' Null test for RankURL.
                Return Me.IsNull(Me.tableListingRanks.RankURLColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetRankURLNull()
                ' Clears RankURL to DBNull.
                Me(Me.tableListingRanks.RankURLColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsRankTaroNull() As Boolean
                ' Null test for RankTaro, distinguishing an unset rank from any stored text.
                Return Me.IsNull(Me.tableListingRanks.RankTaroColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetRankTaroNull()
                ' Clears RankTaro to DBNull.
                Me(Me.tableListingRanks.RankTaroColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsRankRealtorNull() As Boolean
                ' Null test for RankRealtor.
                Return Me.IsNull(Me.tableListingRanks.RankRealtorColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetRankRealtorNull()
                ' Clears RankRealtor to DBNull.
                Me(Me.tableListingRanks.RankRealtorColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsRankTruliaNull() As Boolean
                ' Null test for RankTrulia.
                Return Me.IsNull(Me.tableListingRanks.RankTruliaColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetRankTruliaNull()
                ' Clears RankTrulia to DBNull.
                Me(Me.tableListingRanks.RankTruliaColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsRankZillowNull() As Boolean
                ' Null test for RankZillow.
                Return Me.IsNull(Me.tableListingRanks.RankZillowColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetRankZillowNull()
                ' Clears RankZillow to DBNull.
                Me(Me.tableListingRanks.RankZillowColumn) = System.Convert.DBNull
            End Sub
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Function IsRankHomesNull() As Boolean
                ' Null test for RankHomes.
                Return Me.IsNull(Me.tableListingRanks.RankHomesColumn)
            End Function
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub SetRankHomesNull()
                ' Clears RankHomes to DBNull.
                Me(Me.tableListingRanks.RankHomesColumn) = System.Convert.DBNull
            End Sub
        End Class
        
        ''' <summary>
        ''' Event data for the four typed row events. It holds the row and the action, both fixed at
        ''' construction with no setters.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Class ListingRanksRowChangeEvent
            Inherits EventArgs
            
            Private eventRow As ListingRanksRow
            
            Private eventAction As DataRowAction
            
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public Sub New(ByVal row As ListingRanksRow, ByVal action As DataRowAction)
                MyBase.New
                Me.eventRow = row
                Me.eventAction = action
            End Sub
            
            ''' <summary>
            ''' The row the event concerns. For the Deleted event it is the row that was just
            ''' deleted.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property Row() As ListingRanksRow
                Get
                    Return Me.eventRow
                End Get
            End Property
            
            ''' <summary>
            ''' The DataRowAction the base event reported, such as Add, Change or Delete.
            ''' </summary>
            <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
            Public ReadOnly Property Action() As DataRowAction
                Get
                    Return Me.eventAction
                End Get
            End Property
        End Class
    End Class
End Namespace
