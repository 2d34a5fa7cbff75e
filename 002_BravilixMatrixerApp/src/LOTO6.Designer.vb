'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("LOTO6"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class LOTO6
    Inherits Global.System.Data.DataSet
    
    Private tablePattern As PatternDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Pattern")) Is Nothing) Then
                MyBase.Tables.Add(New PatternDataTable(ds.Tables("Pattern")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Pattern() As PatternDataTable
        Get
            Return Me.tablePattern
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As LOTO6 = CType(MyBase.Clone,LOTO6)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Pattern")) Is Nothing) Then
                MyBase.Tables.Add(New PatternDataTable(ds.Tables("Pattern")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablePattern = CType(MyBase.Tables("Pattern"),PatternDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePattern) Is Nothing) Then
                Me.tablePattern.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "LOTO6"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/LOTO6.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablePattern = New PatternDataTable()
        MyBase.Tables.Add(Me.tablePattern)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializePattern() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As LOTO6 = New LOTO6()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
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
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub PatternRowChangeEventHandler(ByVal sender As Object, ByVal e As PatternRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class PatternDataTable
        Inherits Global.System.Data.TypedTableBase(Of PatternRow)
        
        Private columnMark01 As Global.System.Data.DataColumn
        
        Private columnMark02 As Global.System.Data.DataColumn
        
        Private columnMark03 As Global.System.Data.DataColumn
        
        Private columnMark04 As Global.System.Data.DataColumn
        
        Private columnMark05 As Global.System.Data.DataColumn
        
        Private columnMark06 As Global.System.Data.DataColumn
        
        Private columnMark07 As Global.System.Data.DataColumn
        
        Private columnMark08 As Global.System.Data.DataColumn
        
        Private columnMark09 As Global.System.Data.DataColumn
        
        Private columnMark10 As Global.System.Data.DataColumn
        
        Private columnMark11 As Global.System.Data.DataColumn
        
        Private columnMark12 As Global.System.Data.DataColumn
        
        Private columnMark13 As Global.System.Data.DataColumn
        
        Private columnMark14 As Global.System.Data.DataColumn
        
        Private columnMark15 As Global.System.Data.DataColumn
        
        Private columnMark16 As Global.System.Data.DataColumn
        
        Private columnMark17 As Global.System.Data.DataColumn
        
        Private columnMark18 As Global.System.Data.DataColumn
        
        Private columnMark19 As Global.System.Data.DataColumn
        
        Private columnMark20 As Global.System.Data.DataColumn
        
        Private columnMark21 As Global.System.Data.DataColumn
        
        Private columnMark22 As Global.System.Data.DataColumn
        
        Private columnMark23 As Global.System.Data.DataColumn
        
        Private columnMark24 As Global.System.Data.DataColumn
        
        Private columnMark25 As Global.System.Data.DataColumn
        
        Private columnMark26 As Global.System.Data.DataColumn
        
        Private columnMark27 As Global.System.Data.DataColumn
        
        Private columnMark28 As Global.System.Data.DataColumn
        
        Private columnMark29 As Global.System.Data.DataColumn
        
        Private columnMark30 As Global.System.Data.DataColumn
        
        Private columnMark31 As Global.System.Data.DataColumn
        
        Private columnMark32 As Global.System.Data.DataColumn
        
        Private columnMark33 As Global.System.Data.DataColumn
        
        Private columnMark34 As Global.System.Data.DataColumn
        
        Private columnMark35 As Global.System.Data.DataColumn
        
        Private columnMark36 As Global.System.Data.DataColumn
        
        Private columnMark37 As Global.System.Data.DataColumn
        
        Private columnMark38 As Global.System.Data.DataColumn
        
        Private columnMark39 As Global.System.Data.DataColumn
        
        Private columnMark40 As Global.System.Data.DataColumn
        
        Private columnMark41 As Global.System.Data.DataColumn
        
        Private columnMark42 As Global.System.Data.DataColumn
        
        Private columnMark43 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Pattern"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark111Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark34
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark35
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark36
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark37
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark39
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark40
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark41
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark42
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mark43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMark43
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As PatternRow
            Get
                Return CType(Me.Rows(index),PatternRow)
            End Get
        End Property
        
        Public Event PatternRowChanging As PatternRowChangeEventHandler
        
        Public Event PatternRowChanged As PatternRowChangeEventHandler
        
        Public Event PatternRowDeleting As PatternRowChangeEventHandler
        
        Public Event PatternRowDeleted As PatternRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddPatternRow(ByVal row As PatternRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddPatternRow( _
                    ByVal Mark01 As Boolean,  _
                    ByVal Mark02 As Boolean,  _
                    ByVal Mark03 As Boolean,  _
                    ByVal Mark04 As Boolean,  _
                    ByVal Mark05 As Boolean,  _
                    ByVal Mark06 As Boolean,  _
                    ByVal Mark07 As Boolean,  _
                    ByVal Mark08 As Boolean,  _
                    ByVal Mark09 As Boolean,  _
                    ByVal Mark10 As Boolean,  _
                    ByVal Mark11 As Boolean,  _
                    ByVal Mark12 As Boolean,  _
                    ByVal Mark13 As Boolean,  _
                    ByVal Mark14 As Boolean,  _
                    ByVal Mark15 As Boolean,  _
                    ByVal Mark16 As Boolean,  _
                    ByVal Mark17 As Boolean,  _
                    ByVal Mark18 As Boolean,  _
                    ByVal Mark19 As Boolean,  _
                    ByVal Mark20 As Boolean,  _
                    ByVal Mark21 As Boolean,  _
                    ByVal Mark22 As Boolean,  _
                    ByVal Mark23 As Boolean,  _
                    ByVal Mark24 As Boolean,  _
                    ByVal Mark25 As Boolean,  _
                    ByVal Mark26 As Boolean,  _
                    ByVal Mark27 As Boolean,  _
                    ByVal Mark28 As Boolean,  _
                    ByVal Mark29 As Boolean,  _
                    ByVal Mark30 As Boolean,  _
                    ByVal Mark31 As Boolean,  _
                    ByVal Mark32 As Boolean,  _
                    ByVal Mark33 As Boolean,  _
                    ByVal Mark34 As Boolean,  _
                    ByVal Mark35 As Boolean,  _
                    ByVal Mark36 As Boolean,  _
                    ByVal Mark37 As Boolean,  _
                    ByVal Mark38 As Boolean,  _
                    ByVal Mark39 As Boolean,  _
                    ByVal Mark40 As Boolean,  _
                    ByVal Mark41 As Boolean,  _
                    ByVal Mark42 As Boolean,  _
                    ByVal Mark43 As Boolean) As PatternRow
            Dim rowPatternRow As PatternRow = CType(Me.NewRow,PatternRow)
            Dim columnValuesArray() As Object = New Object() {Mark01, Mark02, Mark03, Mark04, Mark05, Mark06, Mark07, Mark08, Mark09, Mark10, Mark11, Mark12, Mark13, Mark14, Mark15, Mark16, Mark17, Mark18, Mark19, Mark20, Mark21, Mark22, Mark23, Mark24, Mark25, Mark26, Mark27, Mark28, Mark29, Mark30, Mark31, Mark32, Mark33, Mark34, Mark35, Mark36, Mark37, Mark38, Mark39, Mark40, Mark41, Mark42, Mark43}
            rowPatternRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPatternRow)
            Return rowPatternRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PatternDataTable = CType(MyBase.Clone,PatternDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PatternDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnMark01 = MyBase.Columns("Mark01")
            Me.columnMark02 = MyBase.Columns("Mark02")
            Me.columnMark03 = MyBase.Columns("Mark03")
            Me.columnMark04 = MyBase.Columns("Mark04")
            Me.columnMark05 = MyBase.Columns("Mark05")
            Me.columnMark06 = MyBase.Columns("Mark06")
            Me.columnMark07 = MyBase.Columns("Mark07")
            Me.columnMark08 = MyBase.Columns("Mark08")
            Me.columnMark09 = MyBase.Columns("Mark09")
            Me.columnMark10 = MyBase.Columns("Mark10")
            Me.columnMark11 = MyBase.Columns("Mark11")
            Me.columnMark12 = MyBase.Columns("Mark12")
            Me.columnMark13 = MyBase.Columns("Mark13")
            Me.columnMark14 = MyBase.Columns("Mark14")
            Me.columnMark15 = MyBase.Columns("Mark15")
            Me.columnMark16 = MyBase.Columns("Mark16")
            Me.columnMark17 = MyBase.Columns("Mark17")
            Me.columnMark18 = MyBase.Columns("Mark18")
            Me.columnMark19 = MyBase.Columns("Mark19")
            Me.columnMark20 = MyBase.Columns("Mark20")
            Me.columnMark21 = MyBase.Columns("Mark21")
            Me.columnMark22 = MyBase.Columns("Mark22")
            Me.columnMark23 = MyBase.Columns("Mark23")
            Me.columnMark24 = MyBase.Columns("Mark24")
            Me.columnMark25 = MyBase.Columns("Mark25")
            Me.columnMark26 = MyBase.Columns("Mark26")
            Me.columnMark27 = MyBase.Columns("Mark27")
            Me.columnMark28 = MyBase.Columns("Mark28")
            Me.columnMark29 = MyBase.Columns("Mark29")
            Me.columnMark30 = MyBase.Columns("Mark30")
            Me.columnMark31 = MyBase.Columns("Mark31")
            Me.columnMark32 = MyBase.Columns("Mark32")
            Me.columnMark33 = MyBase.Columns("Mark33")
            Me.columnMark34 = MyBase.Columns("Mark34")
            Me.columnMark35 = MyBase.Columns("Mark35")
            Me.columnMark36 = MyBase.Columns("Mark36")
            Me.columnMark37 = MyBase.Columns("Mark37")
            Me.columnMark38 = MyBase.Columns("Mark38")
            Me.columnMark39 = MyBase.Columns("Mark39")
            Me.columnMark40 = MyBase.Columns("Mark40")
            Me.columnMark41 = MyBase.Columns("Mark41")
            Me.columnMark42 = MyBase.Columns("Mark42")
            Me.columnMark43 = MyBase.Columns("Mark43")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnMark01 = New Global.System.Data.DataColumn("Mark01", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark01)
            Me.columnMark02 = New Global.System.Data.DataColumn("Mark02", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark02)
            Me.columnMark03 = New Global.System.Data.DataColumn("Mark03", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark03)
            Me.columnMark04 = New Global.System.Data.DataColumn("Mark04", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark04)
            Me.columnMark05 = New Global.System.Data.DataColumn("Mark05", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark05)
            Me.columnMark06 = New Global.System.Data.DataColumn("Mark06", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark06)
            Me.columnMark07 = New Global.System.Data.DataColumn("Mark07", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark07)
            Me.columnMark08 = New Global.System.Data.DataColumn("Mark08", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark08)
            Me.columnMark09 = New Global.System.Data.DataColumn("Mark09", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark09)
            Me.columnMark10 = New Global.System.Data.DataColumn("Mark10", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark10)
            Me.columnMark11 = New Global.System.Data.DataColumn("Mark11", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.columnMark11.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "Mark111Column")
            Me.columnMark11.ExtendedProperties.Add("Generator_UserColumnName", "Mark11")
            MyBase.Columns.Add(Me.columnMark11)
            Me.columnMark12 = New Global.System.Data.DataColumn("Mark12", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark12)
            Me.columnMark13 = New Global.System.Data.DataColumn("Mark13", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark13)
            Me.columnMark14 = New Global.System.Data.DataColumn("Mark14", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark14)
            Me.columnMark15 = New Global.System.Data.DataColumn("Mark15", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark15)
            Me.columnMark16 = New Global.System.Data.DataColumn("Mark16", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark16)
            Me.columnMark17 = New Global.System.Data.DataColumn("Mark17", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark17)
            Me.columnMark18 = New Global.System.Data.DataColumn("Mark18", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark18)
            Me.columnMark19 = New Global.System.Data.DataColumn("Mark19", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark19)
            Me.columnMark20 = New Global.System.Data.DataColumn("Mark20", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark20)
            Me.columnMark21 = New Global.System.Data.DataColumn("Mark21", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark21)
            Me.columnMark22 = New Global.System.Data.DataColumn("Mark22", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark22)
            Me.columnMark23 = New Global.System.Data.DataColumn("Mark23", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark23)
            Me.columnMark24 = New Global.System.Data.DataColumn("Mark24", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark24)
            Me.columnMark25 = New Global.System.Data.DataColumn("Mark25", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark25)
            Me.columnMark26 = New Global.System.Data.DataColumn("Mark26", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark26)
            Me.columnMark27 = New Global.System.Data.DataColumn("Mark27", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark27)
            Me.columnMark28 = New Global.System.Data.DataColumn("Mark28", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark28)
            Me.columnMark29 = New Global.System.Data.DataColumn("Mark29", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark29)
            Me.columnMark30 = New Global.System.Data.DataColumn("Mark30", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark30)
            Me.columnMark31 = New Global.System.Data.DataColumn("Mark31", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark31)
            Me.columnMark32 = New Global.System.Data.DataColumn("Mark32", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark32)
            Me.columnMark33 = New Global.System.Data.DataColumn("Mark33", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark33)
            Me.columnMark34 = New Global.System.Data.DataColumn("Mark34", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark34)
            Me.columnMark35 = New Global.System.Data.DataColumn("Mark35", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark35)
            Me.columnMark36 = New Global.System.Data.DataColumn("Mark36", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark36)
            Me.columnMark37 = New Global.System.Data.DataColumn("Mark37", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark37)
            Me.columnMark38 = New Global.System.Data.DataColumn("Mark38", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark38)
            Me.columnMark39 = New Global.System.Data.DataColumn("Mark39", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark39)
            Me.columnMark40 = New Global.System.Data.DataColumn("Mark40", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark40)
            Me.columnMark41 = New Global.System.Data.DataColumn("Mark41", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark41)
            Me.columnMark42 = New Global.System.Data.DataColumn("Mark42", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark42)
            Me.columnMark43 = New Global.System.Data.DataColumn("Mark43", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMark43)
            Me.columnMark01.AllowDBNull = false
            Me.columnMark01.DefaultValue = false
            Me.columnMark02.AllowDBNull = false
            Me.columnMark02.DefaultValue = false
            Me.columnMark03.AllowDBNull = false
            Me.columnMark03.DefaultValue = false
            Me.columnMark04.AllowDBNull = false
            Me.columnMark04.DefaultValue = false
            Me.columnMark05.AllowDBNull = false
            Me.columnMark05.DefaultValue = false
            Me.columnMark06.AllowDBNull = false
            Me.columnMark06.DefaultValue = false
            Me.columnMark07.AllowDBNull = false
            Me.columnMark07.DefaultValue = false
            Me.columnMark08.AllowDBNull = false
            Me.columnMark08.DefaultValue = false
            Me.columnMark09.AllowDBNull = false
            Me.columnMark09.DefaultValue = false
            Me.columnMark10.AllowDBNull = false
            Me.columnMark10.DefaultValue = false
            Me.columnMark11.AllowDBNull = false
            Me.columnMark11.DefaultValue = false
            Me.columnMark12.AllowDBNull = false
            Me.columnMark12.DefaultValue = false
            Me.columnMark13.AllowDBNull = false
            Me.columnMark13.DefaultValue = false
            Me.columnMark14.AllowDBNull = false
            Me.columnMark14.DefaultValue = false
            Me.columnMark15.AllowDBNull = false
            Me.columnMark15.DefaultValue = false
            Me.columnMark16.AllowDBNull = false
            Me.columnMark16.DefaultValue = false
            Me.columnMark17.AllowDBNull = false
            Me.columnMark17.DefaultValue = false
            Me.columnMark18.AllowDBNull = false
            Me.columnMark18.DefaultValue = false
            Me.columnMark19.AllowDBNull = false
            Me.columnMark19.DefaultValue = false
            Me.columnMark20.AllowDBNull = false
            Me.columnMark20.DefaultValue = false
            Me.columnMark21.AllowDBNull = false
            Me.columnMark21.DefaultValue = false
            Me.columnMark22.AllowDBNull = false
            Me.columnMark22.DefaultValue = false
            Me.columnMark23.AllowDBNull = false
            Me.columnMark23.DefaultValue = false
            Me.columnMark24.AllowDBNull = false
            Me.columnMark24.DefaultValue = false
            Me.columnMark25.AllowDBNull = false
            Me.columnMark25.DefaultValue = false
            Me.columnMark26.AllowDBNull = false
            Me.columnMark26.DefaultValue = false
            Me.columnMark27.AllowDBNull = false
            Me.columnMark27.DefaultValue = false
            Me.columnMark28.AllowDBNull = false
            Me.columnMark28.DefaultValue = false
            Me.columnMark29.AllowDBNull = false
            Me.columnMark29.DefaultValue = false
            Me.columnMark30.AllowDBNull = false
            Me.columnMark30.DefaultValue = false
            Me.columnMark31.AllowDBNull = false
            Me.columnMark31.DefaultValue = false
            Me.columnMark32.AllowDBNull = false
            Me.columnMark32.DefaultValue = false
            Me.columnMark33.AllowDBNull = false
            Me.columnMark33.DefaultValue = false
            Me.columnMark34.AllowDBNull = false
            Me.columnMark34.DefaultValue = false
            Me.columnMark35.AllowDBNull = false
            Me.columnMark35.DefaultValue = false
            Me.columnMark36.AllowDBNull = false
            Me.columnMark36.DefaultValue = false
            Me.columnMark37.AllowDBNull = false
            Me.columnMark37.DefaultValue = false
            Me.columnMark38.AllowDBNull = false
            Me.columnMark38.DefaultValue = false
            Me.columnMark39.AllowDBNull = false
            Me.columnMark39.DefaultValue = false
            Me.columnMark40.AllowDBNull = false
            Me.columnMark40.DefaultValue = false
            Me.columnMark41.AllowDBNull = false
            Me.columnMark41.DefaultValue = false
            Me.columnMark42.AllowDBNull = false
            Me.columnMark42.DefaultValue = false
            Me.columnMark43.AllowDBNull = false
            Me.columnMark43.DefaultValue = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewPatternRow() As PatternRow
            Return CType(Me.NewRow,PatternRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PatternRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PatternRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.PatternRowChangedEvent) Is Nothing) Then
                RaiseEvent PatternRowChanged(Me, New PatternRowChangeEvent(CType(e.Row,PatternRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.PatternRowChangingEvent) Is Nothing) Then
                RaiseEvent PatternRowChanging(Me, New PatternRowChangeEvent(CType(e.Row,PatternRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.PatternRowDeletedEvent) Is Nothing) Then
                RaiseEvent PatternRowDeleted(Me, New PatternRowChangeEvent(CType(e.Row,PatternRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.PatternRowDeletingEvent) Is Nothing) Then
                RaiseEvent PatternRowDeleting(Me, New PatternRowChangeEvent(CType(e.Row,PatternRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovePatternRow(ByVal row As PatternRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As LOTO6 = New LOTO6()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "PatternDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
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
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class PatternRow
        Inherits Global.System.Data.DataRow
        
        Private tablePattern As PatternDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePattern = CType(Me.Table,PatternDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark01() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark01Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark02() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark02Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark03() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark03Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark04() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark04Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark05() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark05Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark06() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark06Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark07() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark07Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark08() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark08Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark09() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark09Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark10() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark10Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark11() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark111Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark111Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark12() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark12Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark13() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark13Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark14() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark14Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark15() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark15Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark16() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark16Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark17() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark17Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark18() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark18Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark19() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark19Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark20() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark20Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark21() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark21Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark22() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark22Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark23() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark23Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark24() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark24Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark25() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark25Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark26() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark26Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark27() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark27Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark28() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark28Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark29() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark29Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark30() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark30Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark31() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark31Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark32() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark32Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark33() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark33Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark33Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark34() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark34Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark34Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark35() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark35Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark35Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark36() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark36Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark36Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark37() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark37Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark37Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark38() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark38Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark38Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark39() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark39Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark39Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark40() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark40Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark40Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark41() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark41Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark41Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark42() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark42Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark42Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mark43() As Boolean
            Get
                Return CType(Me(Me.tablePattern.Mark43Column),Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tablePattern.Mark43Column) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PatternRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PatternRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As PatternRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As PatternRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
