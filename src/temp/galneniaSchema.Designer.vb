Option Strict Off
Option Explicit On

Namespace temp
'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("galneniaSchema"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class galneniaSchema
    Inherits Global.System.Data.DataSet
    
    Private tableJobcard As JobcardDataTable
    
    Private tablePremiseID As PremiseIDDataTable
    
    Private tableJobInfo As JobInfoDataTable
    
    Private tableInfoLine As InfoLineDataTable
    
    Private tableListOptions As ListOptionsDataTable
    
    Private tableOptionLine As OptionLineDataTable
    
    Private tablePageRules As PageRulesDataTable
    
    Private tableJobRule As JobRuleDataTable
    
    Private relationJobcard_PremiseID As Global.System.Data.DataRelation
    
    Private relationJobcard_JobInfo As Global.System.Data.DataRelation
    
    Private relationJobInfo_InfoLine As Global.System.Data.DataRelation
    
    Private relationInfoLine_ListOptions As Global.System.Data.DataRelation
    
    Private relationListOptions_OptionLine As Global.System.Data.DataRelation
    
    Private relationPageRules_JobRule As Global.System.Data.DataRelation
    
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
            If (Not (ds.Tables("Jobcard")) Is Nothing) Then
                MyBase.Tables.Add(New JobcardDataTable(ds.Tables("Jobcard")))
            End If
            If (Not (ds.Tables("PremiseID")) Is Nothing) Then
                MyBase.Tables.Add(New PremiseIDDataTable(ds.Tables("PremiseID")))
            End If
            If (Not (ds.Tables("JobInfo")) Is Nothing) Then
                MyBase.Tables.Add(New JobInfoDataTable(ds.Tables("JobInfo")))
            End If
            If (Not (ds.Tables("InfoLine")) Is Nothing) Then
                MyBase.Tables.Add(New InfoLineDataTable(ds.Tables("InfoLine")))
            End If
            If (Not (ds.Tables("ListOptions")) Is Nothing) Then
                MyBase.Tables.Add(New ListOptionsDataTable(ds.Tables("ListOptions")))
            End If
            If (Not (ds.Tables("OptionLine")) Is Nothing) Then
                MyBase.Tables.Add(New OptionLineDataTable(ds.Tables("OptionLine")))
            End If
            If (Not (ds.Tables("PageRules")) Is Nothing) Then
                MyBase.Tables.Add(New PageRulesDataTable(ds.Tables("PageRules")))
            End If
            If (Not (ds.Tables("JobRule")) Is Nothing) Then
                MyBase.Tables.Add(New JobRuleDataTable(ds.Tables("JobRule")))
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
    Public ReadOnly Property Jobcard() As JobcardDataTable
        Get
            Return Me.tableJobcard
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PremiseID() As PremiseIDDataTable
        Get
            Return Me.tablePremiseID
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property JobInfo() As JobInfoDataTable
        Get
            Return Me.tableJobInfo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property InfoLine() As InfoLineDataTable
        Get
            Return Me.tableInfoLine
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ListOptions() As ListOptionsDataTable
        Get
            Return Me.tableListOptions
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property OptionLine() As OptionLineDataTable
        Get
            Return Me.tableOptionLine
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PageRules() As PageRulesDataTable
        Get
            Return Me.tablePageRules
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property JobRule() As JobRuleDataTable
        Get
            Return Me.tableJobRule
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
        Dim cln As galneniaSchema = CType(MyBase.Clone,galneniaSchema)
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
            If (Not (ds.Tables("Jobcard")) Is Nothing) Then
                MyBase.Tables.Add(New JobcardDataTable(ds.Tables("Jobcard")))
            End If
            If (Not (ds.Tables("PremiseID")) Is Nothing) Then
                MyBase.Tables.Add(New PremiseIDDataTable(ds.Tables("PremiseID")))
            End If
            If (Not (ds.Tables("JobInfo")) Is Nothing) Then
                MyBase.Tables.Add(New JobInfoDataTable(ds.Tables("JobInfo")))
            End If
            If (Not (ds.Tables("InfoLine")) Is Nothing) Then
                MyBase.Tables.Add(New InfoLineDataTable(ds.Tables("InfoLine")))
            End If
            If (Not (ds.Tables("ListOptions")) Is Nothing) Then
                MyBase.Tables.Add(New ListOptionsDataTable(ds.Tables("ListOptions")))
            End If
            If (Not (ds.Tables("OptionLine")) Is Nothing) Then
                MyBase.Tables.Add(New OptionLineDataTable(ds.Tables("OptionLine")))
            End If
            If (Not (ds.Tables("PageRules")) Is Nothing) Then
                MyBase.Tables.Add(New PageRulesDataTable(ds.Tables("PageRules")))
            End If
            If (Not (ds.Tables("JobRule")) Is Nothing) Then
                MyBase.Tables.Add(New JobRuleDataTable(ds.Tables("JobRule")))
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
        Me.tableJobcard = CType(MyBase.Tables("Jobcard"),JobcardDataTable)
        If (initTable = true) Then
            If (Not (Me.tableJobcard) Is Nothing) Then
                Me.tableJobcard.InitVars
            End If
        End If
        Me.tablePremiseID = CType(MyBase.Tables("PremiseID"),PremiseIDDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePremiseID) Is Nothing) Then
                Me.tablePremiseID.InitVars
            End If
        End If
        Me.tableJobInfo = CType(MyBase.Tables("JobInfo"),JobInfoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableJobInfo) Is Nothing) Then
                Me.tableJobInfo.InitVars
            End If
        End If
        Me.tableInfoLine = CType(MyBase.Tables("InfoLine"),InfoLineDataTable)
        If (initTable = true) Then
            If (Not (Me.tableInfoLine) Is Nothing) Then
                Me.tableInfoLine.InitVars
            End If
        End If
        Me.tableListOptions = CType(MyBase.Tables("ListOptions"),ListOptionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableListOptions) Is Nothing) Then
                Me.tableListOptions.InitVars
            End If
        End If
        Me.tableOptionLine = CType(MyBase.Tables("OptionLine"),OptionLineDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOptionLine) Is Nothing) Then
                Me.tableOptionLine.InitVars
            End If
        End If
        Me.tablePageRules = CType(MyBase.Tables("PageRules"),PageRulesDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePageRules) Is Nothing) Then
                Me.tablePageRules.InitVars
            End If
        End If
        Me.tableJobRule = CType(MyBase.Tables("JobRule"),JobRuleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableJobRule) Is Nothing) Then
                Me.tableJobRule.InitVars
            End If
        End If
        Me.relationJobcard_PremiseID = Me.Relations("Jobcard_PremiseID")
        Me.relationJobcard_JobInfo = Me.Relations("Jobcard_JobInfo")
        Me.relationJobInfo_InfoLine = Me.Relations("JobInfo_InfoLine")
        Me.relationInfoLine_ListOptions = Me.Relations("InfoLine_ListOptions")
        Me.relationListOptions_OptionLine = Me.Relations("ListOptions_OptionLine")
        Me.relationPageRules_JobRule = Me.Relations("PageRules_JobRule")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "galneniaSchema"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/galneniaSchema.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableJobcard = New JobcardDataTable()
        MyBase.Tables.Add(Me.tableJobcard)
        Me.tablePremiseID = New PremiseIDDataTable()
        MyBase.Tables.Add(Me.tablePremiseID)
        Me.tableJobInfo = New JobInfoDataTable()
        MyBase.Tables.Add(Me.tableJobInfo)
        Me.tableInfoLine = New InfoLineDataTable()
        MyBase.Tables.Add(Me.tableInfoLine)
        Me.tableListOptions = New ListOptionsDataTable()
        MyBase.Tables.Add(Me.tableListOptions)
        Me.tableOptionLine = New OptionLineDataTable()
        MyBase.Tables.Add(Me.tableOptionLine)
        Me.tablePageRules = New PageRulesDataTable()
        MyBase.Tables.Add(Me.tablePageRules)
        Me.tableJobRule = New JobRuleDataTable()
        MyBase.Tables.Add(Me.tableJobRule)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("Jobcard_PremiseID", New Global.System.Data.DataColumn() {Me.tableJobcard.Jobcard_IdColumn}, New Global.System.Data.DataColumn() {Me.tablePremiseID.Jobcard_IdColumn})
        Me.tablePremiseID.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Jobcard_JobInfo", New Global.System.Data.DataColumn() {Me.tableJobcard.Jobcard_IdColumn}, New Global.System.Data.DataColumn() {Me.tableJobInfo.Jobcard_IdColumn})
        Me.tableJobInfo.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("JobInfo_InfoLine", New Global.System.Data.DataColumn() {Me.tableJobInfo.JobInfo_IdColumn}, New Global.System.Data.DataColumn() {Me.tableInfoLine.JobInfo_IdColumn})
        Me.tableInfoLine.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("InfoLine_ListOptions", New Global.System.Data.DataColumn() {Me.tableInfoLine.InfoLine_IdColumn}, New Global.System.Data.DataColumn() {Me.tableListOptions.InfoLine_IdColumn})
        Me.tableListOptions.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("ListOptions_OptionLine", New Global.System.Data.DataColumn() {Me.tableListOptions.ListOptions_IdColumn}, New Global.System.Data.DataColumn() {Me.tableOptionLine.ListOptions_IdColumn})
        Me.tableOptionLine.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("PageRules_JobRule", New Global.System.Data.DataColumn() {Me.tablePageRules.PageRules_IdColumn}, New Global.System.Data.DataColumn() {Me.tableJobRule.PageRules_IdColumn})
        Me.tableJobRule.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationJobcard_PremiseID = New Global.System.Data.DataRelation("Jobcard_PremiseID", New Global.System.Data.DataColumn() {Me.tableJobcard.Jobcard_IdColumn}, New Global.System.Data.DataColumn() {Me.tablePremiseID.Jobcard_IdColumn}, false)
        Me.relationJobcard_PremiseID.Nested = true
        Me.Relations.Add(Me.relationJobcard_PremiseID)
        Me.relationJobcard_JobInfo = New Global.System.Data.DataRelation("Jobcard_JobInfo", New Global.System.Data.DataColumn() {Me.tableJobcard.Jobcard_IdColumn}, New Global.System.Data.DataColumn() {Me.tableJobInfo.Jobcard_IdColumn}, false)
        Me.relationJobcard_JobInfo.Nested = true
        Me.Relations.Add(Me.relationJobcard_JobInfo)
        Me.relationJobInfo_InfoLine = New Global.System.Data.DataRelation("JobInfo_InfoLine", New Global.System.Data.DataColumn() {Me.tableJobInfo.JobInfo_IdColumn}, New Global.System.Data.DataColumn() {Me.tableInfoLine.JobInfo_IdColumn}, false)
        Me.relationJobInfo_InfoLine.Nested = true
        Me.Relations.Add(Me.relationJobInfo_InfoLine)
        Me.relationInfoLine_ListOptions = New Global.System.Data.DataRelation("InfoLine_ListOptions", New Global.System.Data.DataColumn() {Me.tableInfoLine.InfoLine_IdColumn}, New Global.System.Data.DataColumn() {Me.tableListOptions.InfoLine_IdColumn}, false)
        Me.relationInfoLine_ListOptions.Nested = true
        Me.Relations.Add(Me.relationInfoLine_ListOptions)
        Me.relationListOptions_OptionLine = New Global.System.Data.DataRelation("ListOptions_OptionLine", New Global.System.Data.DataColumn() {Me.tableListOptions.ListOptions_IdColumn}, New Global.System.Data.DataColumn() {Me.tableOptionLine.ListOptions_IdColumn}, false)
        Me.relationListOptions_OptionLine.Nested = true
        Me.Relations.Add(Me.relationListOptions_OptionLine)
        Me.relationPageRules_JobRule = New Global.System.Data.DataRelation("PageRules_JobRule", New Global.System.Data.DataColumn() {Me.tablePageRules.PageRules_IdColumn}, New Global.System.Data.DataColumn() {Me.tableJobRule.PageRules_IdColumn}, false)
        Me.relationPageRules_JobRule.Nested = true
        Me.Relations.Add(Me.relationPageRules_JobRule)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeJobcard() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializePremiseID() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeJobInfo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeInfoLine() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeListOptions() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeOptionLine() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializePageRules() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeJobRule() As Boolean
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
        Dim ds As galneniaSchema = New galneniaSchema()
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
    
    Public Delegate Sub JobcardRowChangeEventHandler(ByVal sender As Object, ByVal e As JobcardRowChangeEvent)
    
    Public Delegate Sub PremiseIDRowChangeEventHandler(ByVal sender As Object, ByVal e As PremiseIDRowChangeEvent)
    
    Public Delegate Sub JobInfoRowChangeEventHandler(ByVal sender As Object, ByVal e As JobInfoRowChangeEvent)
    
    Public Delegate Sub InfoLineRowChangeEventHandler(ByVal sender As Object, ByVal e As InfoLineRowChangeEvent)
    
    Public Delegate Sub ListOptionsRowChangeEventHandler(ByVal sender As Object, ByVal e As ListOptionsRowChangeEvent)
    
    Public Delegate Sub OptionLineRowChangeEventHandler(ByVal sender As Object, ByVal e As OptionLineRowChangeEvent)
    
    Public Delegate Sub PageRulesRowChangeEventHandler(ByVal sender As Object, ByVal e As PageRulesRowChangeEvent)
    
    Public Delegate Sub JobRuleRowChangeEventHandler(ByVal sender As Object, ByVal e As JobRuleRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class JobcardDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnJobID As Global.System.Data.DataColumn
        
        Private columnJobType As Global.System.Data.DataColumn
        
        Private columnJobStatus As Global.System.Data.DataColumn
        
        Private columnCurrentPage As Global.System.Data.DataColumn
        
        Private columnRequestBy As Global.System.Data.DataColumn
        
        Private columnRequest As Global.System.Data.DataColumn
        
        Private columnReqDate As Global.System.Data.DataColumn
        
        Private columnIssuedBy As Global.System.Data.DataColumn
        
        Private columnIssueDate As Global.System.Data.DataColumn
        
        Private columnAssignedTo As Global.System.Data.DataColumn
        
        Private columnAssignedDate As Global.System.Data.DataColumn
        
        Private columnDoneBy As Global.System.Data.DataColumn
        
        Private columnStartDate As Global.System.Data.DataColumn
        
        Private columnCompleteDate As Global.System.Data.DataColumn
        
        Private columnMobileGPS As Global.System.Data.DataColumn
        
        Private columnJobcard_Id As Global.System.Data.DataColumn
        
        Public Event JobcardRowChanging As JobcardRowChangeEventHandler
        
        Public Event JobcardRowChanged As JobcardRowChangeEventHandler
        
        Public Event JobcardRowDeleting As JobcardRowChangeEventHandler
        
        Public Event JobcardRowDeleted As JobcardRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Jobcard"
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
        Public ReadOnly Property JobIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JobTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JobStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobStatus
            End Get
        End Property
        
    End Class
    
End Class
End Namespace
