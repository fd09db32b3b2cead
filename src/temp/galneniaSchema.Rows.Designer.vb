Option Strict Off
Option Explicit On

Namespace temp
Partial Public Class galneniaSchema
    Inherits Global.System.Data.DataSet
    
    Partial Public Class JobRuleDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.JobRuleRowChangingEvent) Is Nothing) Then
                RaiseEvent JobRuleRowChanging(Me, New JobRuleRowChangeEvent(CType(e.Row,JobRuleRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.JobRuleRowDeletedEvent) Is Nothing) Then
                RaiseEvent JobRuleRowDeleted(Me, New JobRuleRowChangeEvent(CType(e.Row,JobRuleRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.JobRuleRowDeletingEvent) Is Nothing) Then
                RaiseEvent JobRuleRowDeleting(Me, New JobRuleRowChangeEvent(CType(e.Row,JobRuleRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveJobRuleRow(ByVal row As JobRuleRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As galneniaSchema = New galneniaSchema()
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
            attribute2.FixedValue = "JobRuleDataTable"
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
    Public Class JobcardRow
        Inherits Global.System.Data.DataRow
        
        Private tableJobcard As JobcardDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableJobcard = CType(Me.Table,JobcardDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobID() As ULong
            Get
                Return CType(Me(Me.tableJobcard.JobIDColumn),ULong)
            End Get
            Set
                Me(Me.tableJobcard.JobIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobType() As String
            Get
                Return CType(Me(Me.tableJobcard.JobTypeColumn),String)
            End Get
            Set
                Me(Me.tableJobcard.JobTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobStatus() As String
            Get
                Return CType(Me(Me.tableJobcard.JobStatusColumn),String)
            End Get
            Set
                Me(Me.tableJobcard.JobStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CurrentPage() As Integer
            Get
                Return CType(Me(Me.tableJobcard.CurrentPageColumn),Integer)
            End Get
            Set
                Me(Me.tableJobcard.CurrentPageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RequestBy() As String
            Get
                Return CType(Me(Me.tableJobcard.RequestByColumn),String)
            End Get
            Set
                Me(Me.tableJobcard.RequestByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Request() As String
            Get
                Return CType(Me(Me.tableJobcard.RequestColumn),String)
            End Get
            Set
                Me(Me.tableJobcard.RequestColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReqDate() As Date
            Get
                Return CType(Me(Me.tableJobcard.ReqDateColumn),Date)
            End Get
            Set
                Me(Me.tableJobcard.ReqDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IssuedBy() As String
            Get
                Return CType(Me(Me.tableJobcard.IssuedByColumn),String)
            End Get
            Set
                Me(Me.tableJobcard.IssuedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IssueDate() As Date
            Get
                Return CType(Me(Me.tableJobcard.IssueDateColumn),Date)
            End Get
            Set
                Me(Me.tableJobcard.IssueDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssignedTo() As String
            Get
                Return CType(Me(Me.tableJobcard.AssignedToColumn),String)
            End Get
            Set
                Me(Me.tableJobcard.AssignedToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssignedDate() As Date
            Get
                Return CType(Me(Me.tableJobcard.AssignedDateColumn),Date)
            End Get
            Set
                Me(Me.tableJobcard.AssignedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DoneBy() As String
            Get
                Return CType(Me(Me.tableJobcard.DoneByColumn),String)
            End Get
            Set
                Me(Me.tableJobcard.DoneByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StartDate() As Date
            Get
                Return CType(Me(Me.tableJobcard.StartDateColumn),Date)
            End Get
            Set
                Me(Me.tableJobcard.StartDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CompleteDate() As Date
            Get
                Return CType(Me(Me.tableJobcard.CompleteDateColumn),Date)
            End Get
            Set
                Me(Me.tableJobcard.CompleteDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MobileGPS() As String
            Get
                Return CType(Me(Me.tableJobcard.MobileGPSColumn),String)
            End Get
            Set
                Me(Me.tableJobcard.MobileGPSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Jobcard_Id() As Integer
            Get
                Return CType(Me(Me.tableJobcard.Jobcard_IdColumn),Integer)
            End Get
            Set
                Me(Me.tableJobcard.Jobcard_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetPremiseIDRows() As PremiseIDRow()
            If (Me.Table.ChildRelations("Jobcard_PremiseID") Is Nothing) Then
                Return New PremiseIDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Jobcard_PremiseID")),PremiseIDRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetJobInfoRows() As JobInfoRow()
            If (Me.Table.ChildRelations("Jobcard_JobInfo") Is Nothing) Then
                Return New JobInfoRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Jobcard_JobInfo")),JobInfoRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PremiseIDRow
        Inherits Global.System.Data.DataRow
        
        Private tablePremiseID As PremiseIDDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePremiseID = CType(Me.Table,PremiseIDDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property name() As String
            Get
                Return CType(Me(Me.tablePremiseID.nameColumn),String)
            End Get
            Set
                Me(Me.tablePremiseID.nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property address() As String
            Get
                Return CType(Me(Me.tablePremiseID.addressColumn),String)
            End Get
            Set
                Me(Me.tablePremiseID.addressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PremiseNo() As String
            Get
                Return CType(Me(Me.tablePremiseID.PremiseNoColumn),String)
            End Get
            Set
                Me(Me.tablePremiseID.PremiseNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property latitude() As String
            Get
                Return CType(Me(Me.tablePremiseID.latitudeColumn),String)
            End Get
            Set
                Me(Me.tablePremiseID.latitudeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property longitude() As String
            Get
                Return CType(Me(Me.tablePremiseID.longitudeColumn),String)
            End Get
            Set
                Me(Me.tablePremiseID.longitudeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Jobcard_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablePremiseID.Jobcard_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Jobcard_Id' in table 'PremiseID' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePremiseID.Jobcard_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobcardRow() As JobcardRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Jobcard_PremiseID")),JobcardRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Jobcard_PremiseID"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJobcard_IdNull() As Boolean
            Return Me.IsNull(Me.tablePremiseID.Jobcard_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJobcard_IdNull()
            Me(Me.tablePremiseID.Jobcard_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class JobInfoRow
        Inherits Global.System.Data.DataRow
        
        Private tableJobInfo As JobInfoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableJobInfo = CType(Me.Table,JobInfoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobInfo_Id() As Integer
            Get
                Return CType(Me(Me.tableJobInfo.JobInfo_IdColumn),Integer)
            End Get
            Set
                Me(Me.tableJobInfo.JobInfo_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Jobcard_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJobInfo.Jobcard_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Jobcard_Id' in table 'JobInfo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobInfo.Jobcard_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobcardRow() As JobcardRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Jobcard_JobInfo")),JobcardRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Jobcard_JobInfo"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJobcard_IdNull() As Boolean
            Return Me.IsNull(Me.tableJobInfo.Jobcard_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJobcard_IdNull()
            Me(Me.tableJobInfo.Jobcard_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetInfoLineRows() As InfoLineRow()
            If (Me.Table.ChildRelations("JobInfo_InfoLine") Is Nothing) Then
                Return New InfoLineRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("JobInfo_InfoLine")),InfoLineRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class InfoLineRow
        Inherits Global.System.Data.DataRow
        
        Private tableInfoLine As InfoLineDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableInfoLine = CType(Me.Table,InfoLineDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InfoHeader() As String
            Get
                Return CType(Me(Me.tableInfoLine.InfoHeaderColumn),String)
            End Get
            Set
                Me(Me.tableInfoLine.InfoHeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InfoValue() As String
            Get
                Return CType(Me(Me.tableInfoLine.InfoValueColumn),String)
            End Get
            Set
                Me(Me.tableInfoLine.InfoValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InputboxType() As String
            Get
                Return CType(Me(Me.tableInfoLine.InputboxTypeColumn),String)
            End Get
            Set
                Me(Me.tableInfoLine.InputboxTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PageNo() As ULong
            Get
                Return CType(Me(Me.tableInfoLine.PageNoColumn),ULong)
            End Get
            Set
                Me(Me.tableInfoLine.PageNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InfoLine_Id() As Integer
            Get
                Return CType(Me(Me.tableInfoLine.InfoLine_IdColumn),Integer)
            End Get
            Set
                Me(Me.tableInfoLine.InfoLine_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobInfo_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableInfoLine.JobInfo_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobInfo_Id' in table 'InfoLine' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInfoLine.JobInfo_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobInfoRow() As JobInfoRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("JobInfo_InfoLine")),JobInfoRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("JobInfo_InfoLine"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJobInfo_IdNull() As Boolean
            Return Me.IsNull(Me.tableInfoLine.JobInfo_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJobInfo_IdNull()
            Me(Me.tableInfoLine.JobInfo_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetListOptionsRows() As ListOptionsRow()
            If (Me.Table.ChildRelations("InfoLine_ListOptions") Is Nothing) Then
                Return New ListOptionsRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("InfoLine_ListOptions")),ListOptionsRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ListOptionsRow
        Inherits Global.System.Data.DataRow
        
        Private tableListOptions As ListOptionsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableListOptions = CType(Me.Table,ListOptionsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ListOptions_Id() As Integer
            Get
                Return CType(Me(Me.tableListOptions.ListOptions_IdColumn),Integer)
            End Get
            Set
                Me(Me.tableListOptions.ListOptions_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InfoLine_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableListOptions.InfoLine_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InfoLine_Id' in table 'ListOptions' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableListOptions.InfoLine_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InfoLineRow() As InfoLineRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("InfoLine_ListOptions")),InfoLineRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("InfoLine_ListOptions"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInfoLine_IdNull() As Boolean
            Return Me.IsNull(Me.tableListOptions.InfoLine_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInfoLine_IdNull()
            Me(Me.tableListOptions.InfoLine_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetOptionLineRows() As OptionLineRow()
            If (Me.Table.ChildRelations("ListOptions_OptionLine") Is Nothing) Then
                Return New OptionLineRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ListOptions_OptionLine")),OptionLineRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class OptionLineRow
        Inherits Global.System.Data.DataRow
        
        Private tableOptionLine As OptionLineDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableOptionLine = CType(Me.Table,OptionLineDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OptionStr() As String
            Get
                Return CType(Me(Me.tableOptionLine.OptionStrColumn),String)
            End Get
            Set
                Me(Me.tableOptionLine.OptionStrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ListOptions_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableOptionLine.ListOptions_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ListOptions_Id' in table 'OptionLine' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOptionLine.ListOptions_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ListOptionsRow() As ListOptionsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ListOptions_OptionLine")),ListOptionsRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("ListOptions_OptionLine"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsListOptions_IdNull() As Boolean
            Return Me.IsNull(Me.tableOptionLine.ListOptions_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetListOptions_IdNull()
            Me(Me.tableOptionLine.ListOptions_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PageRulesRow
        Inherits Global.System.Data.DataRow
        
        Private tablePageRules As PageRulesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePageRules = CType(Me.Table,PageRulesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PageRules_Id() As Integer
            Get
                Return CType(Me(Me.tablePageRules.PageRules_IdColumn),Integer)
            End Get
            Set
                Me(Me.tablePageRules.PageRules_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetJobRuleRows() As JobRuleRow()
            If (Me.Table.ChildRelations("PageRules_JobRule") Is Nothing) Then
                Return New JobRuleRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("PageRules_JobRule")),JobRuleRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class JobRuleRow
        Inherits Global.System.Data.DataRow
        
        Private tableJobRule As JobRuleDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableJobRule = CType(Me.Table,JobRuleDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobType() As String
            Get
                Try 
                    Return CType(Me(Me.tableJobRule.JobTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobType' in table 'JobRule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobRule.JobTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FromPage() As ULong
            Get
                Return CType(Me(Me.tableJobRule.FromPageColumn),ULong)
            End Get
            Set
                Me(Me.tableJobRule.FromPageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InfoHeader() As String
            Get
                Try 
                    Return CType(Me(Me.tableJobRule.InfoHeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InfoHeader' in table 'JobRule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobRule.InfoHeaderColumn) = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class JobcardRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As JobcardRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As JobcardRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As JobcardRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PremiseIDRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PremiseIDRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As PremiseIDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As PremiseIDRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class JobInfoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As JobInfoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As JobInfoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As JobInfoRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class InfoLineRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As InfoLineRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As InfoLineRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As InfoLineRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ListOptionsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ListOptionsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ListOptionsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ListOptionsRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class OptionLineRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As OptionLineRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As OptionLineRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As OptionLineRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PageRulesRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PageRulesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As PageRulesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As PageRulesRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class JobRuleRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As JobRuleRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As JobRuleRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As JobRuleRow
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
End Namespace
