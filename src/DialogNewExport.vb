''' <summary>
''' Lets the user add one export rule for a job type by picking a job type in Grid1, an info header
''' from the templates in Grid3 (filtered to that job type), a function name from Grid2 and a
''' method, parameters and info value. Load fills the three grids from the database service, and
''' entering a Grid1 cell refilters the shared template view Tdv so Grid3 follows the chosen job
''' type. OK reads the current row of each grid and works out a rule number whose sign depends on
''' RadioButton1. It then inserts the new ExportRules row and closes with DialogResult.OK only if a
''' row was added.
''' </summary>
Public Class DialogNewExport
    Dim JobTypeDS As DataSet
    Dim JtDv1 As DataView
    Dim JtDv2 As DataView
    Dim TemplateDS As DataSet
    Dim Tdv As DataView
    ''' <summary>
    ''' Set while the grids are bound during Load so that Grid1_CellEnter does not refilter Tdv
    ''' before it is fully set up.
    ''' </summary>
    Dim Loadbusy As Boolean
    Private Sub DialogNewExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Loadbusy = True
            Grid1.AutoGenerateColumns = False
            Grid3.AutoGenerateColumns = False
            TemplateDS = New DataSet("JobInfoTemplate")
            Dim Rs As DataView
            Dim sqlstring As String = "Select JobtypeID, HeaderID, InfoHeader From JobTemplates;"
            TemplateDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sqlstring)
            ' Starts with a filter of job type 0, so Grid3 shows only rows with JobTypeID 0 until
            ' Grid1_CellEnter applies the real job type.
            Tdv = New DataView(TemplateDS.Tables(0), "JobTypeID=" & 0, "InfoHeader", DataViewRowState.CurrentRows)
            Grid3.Columns(0).DataPropertyName = "JobTypeID"
            Grid3.Columns(1).DataPropertyName = "HeaderID"
            Grid3.Columns(2).DataPropertyName = "InfoHeader"
            Grid3.DataSource = Tdv
            JobTypeDS = New DataSet("Jobcardnames")
            sqlstring = "Select JobTypeID, JobType from JobTypes;"
            JobTypeDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sqlstring)
            JtDv1 = New DataView(JobTypeDS.Tables(0), "", "JobType", DataViewRowState.CurrentRows)
            Grid1.Columns(0).DataPropertyName = "JobTypeID"
            Grid1.Columns(1).DataPropertyName = "JobType"
            Grid1.DataSource = JtDv1

            Rs = New DataView
            sqlstring = "Select FunctionName from FunctionNames;"
            If OpenRSreadOnly(Rs, sqlstring) Then

            End If
            Grid2.DataSource = Rs
            Loadbusy = False
            MethodBox.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Repeated after the Try block so that a load failure still leaves cell-enter refiltering
        ' switched on.
        Loadbusy = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Rs As New DataView
        Dim FunctionName As String
        Dim FrHdr As Integer
        Dim FrInfVal As String
        Dim FrJt As Integer
        Dim ToPar As String
        Dim SqlString As String
        Dim ToMeth As String
        Dim RuleNo As Integer = 0
        Dim NewString As String
        Dim DR As DataRow
        Dim DS As DataSet
        Dim Result As Integer
        Try
            ' Any grid without a current row makes this block throw, and the Catch shows the
            ' message instead.
            FrJt = CInt(Grid1.CurrentRow.Cells.Item(0).Value)

            ToPar = TextBox2.Text
            FunctionName = CStr(Grid2.CurrentRow.Cells.Item(0).Value)
            ToMeth = CType(MethodBox.SelectedItem, String)
            FrHdr = CInt(Grid3.CurrentRow.Cells.Item(1).Value)
            FrInfVal = TextBox1.Text
            ' An info value is required for every method except "Always".
            If ToMeth <> "Always" Then
                If FrInfVal = "" Then
                    MsgBox("Inter the Info Value criteria")
                    Exit Sub
                End If
            End If
            ' When RadioButton1 is checked, rules are numbered upward from 1. For example, a job
            ' type whose highest rule is 3 gets 4, and a job type with no rules gets a DBNull
            ' maximum and so gets 1.
            If RadioButton1.Checked Then
                SqlString = "Select Max(ExportRuleNo) from ExportRules WHERE (JobTypeID = " & CStr(FrJt) & ");"
                If OpenRSreadOnly(Rs, SqlString) Then
                    If Not IsDBNull(Rs.Item(0).Item(0)) Then
                        RuleNo = CInt(Rs.Item(0).Item(0))
                    End If
                End If
                If RuleNo < 0 Then RuleNo = 0
                RuleNo += 1
            Else
                ' Otherwise rules are numbered downward from -1. The rows are sorted ascending, so
                ' the first row holds the lowest number: a lowest value of -2 gives -3, while no
                ' rows or a positive lowest value gives -1.
                SqlString = "Select ExportRuleNo from ExportRules WHERE (JobTypeID = " & CStr(FrJt) & ") ORDER BY ExportRuleNo;"
                If OpenRSreadOnly(Rs, SqlString) Then
                    If Rs.Count > 0 Then
                        If Not IsDBNull(Rs.Item(0).Item(0)) Then
                            RuleNo = CInt(Rs.Item(0).Item(0))
                        End If
                    Else
                        RuleNo = 0
                    End If
                End If
                If RuleNo > 0 Then RuleNo = 0
                RuleNo -= 1
            End If
            ' This query supplies the ExportRules column layout that NewRow builds on, and the
            ' same select string is passed to InsertData along with the filled DataSet.
            SqlString = "Select * from ExportRules Where (ExportRuleNo = 0);"
            DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SqlString)
            DR = DS.Tables(0).NewRow
            DR.Item("JobTypeID") = FrJt
            DR.Item("ExportRuleNo") = RuleNo
            DR.Item("FunctionName") = FunctionName
            DR.Item("ParameterList") = ToPar
            DR.Item("HeaderID") = FrHdr
            DR.Item("Method") = ToMeth
            DR.Item("InfoValue") = FrInfVal
            DS.Tables(0).Rows.Add(DR)
            Result = gXMLdbservice.InsertData(gGroupname, gUserName, gPassword, SqlString, DS)
            ' A zero result leaves the dialog open so the user can retry or cancel.
            If Result = 0 Then
                MsgBox("No rows were added.")
                Exit Sub
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            ' The label text describes the rule type that each radio choice creates in
            ' OK_Button_Click: positive numbers when checked, negative numbers otherwise.
            Label5.Text = "The external database will be updated when follow-up jobs are created in the COMPLETED JOBS screen"
        Else
            Label5.Text = "The external database will be updated when existing un-completed jobs are deleted with the JOB IMPORT screen."
        End If
    End Sub

    Private Sub Grid1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEnter
        If Loadbusy Then Exit Sub
        Try
            If Grid1.CurrentRow Is Nothing Then
                Exit Sub
            End If
            ' The filter uses the job type ID from the first cell of the entered row, so Grid3 and
            ' the header ID read in OK_Button_Click come from that job type's templates.
            Tdv.RowFilter = "JobTypeID = " & Grid1.CurrentRow.Cells.Item(0).Value.ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
