''' <summary>
''' Builds a new rule linking a source job type (Grid1) to a target job type (Grid2) and a template
''' header (Grid3), then inserts it into Brules through the XML database service. On load, one job
''' type query fills both job type grids, and the template grid starts empty. Entering a Grid1 row
''' refilters the templates to that job type. OK numbers the rule one past the highest RuleNo for
''' the source type and closes with DialogResult.OK only when the service reply starts with "1".
''' </summary>
Public Class DialogNewBrule
    Dim JobTypeDS As DataSet
    Dim JtDv1 As DataView
    Dim JtDv2 As DataView

    Dim TemplateDS As DataSet
    Dim Tdv As DataView
    Dim Loadbusy As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Errmessage As String
        Dim SQL As String
        Dim MAXRS As New DataView
        Dim FromJobTypeID As Integer
        Dim ToJobTypeID As Integer
        Dim JobTemplateID As Integer
        Dim MaxRuleNo As Integer = 0
        Dim RuleNo As Integer = 0
        Dim Method As String
        Dim Value As String
        Dim Days As Integer = 0

        Try
            ' If any grid has no current row, this line or the next two throw, and the Catch shows
            ' the message while the dialog stays open.
            FromJobTypeID = Grid1.CurrentRow.Cells(0).Value
            ToJobTypeID = Grid2.CurrentRow.Cells(0).Value
            ' Column 1 of Grid3 is bound to HeaderID, so the template's HeaderID is the value
            ' stored in the rule's HeaderID field.
            JobTemplateID = Grid3.CurrentRow.Cells(1).Value
            Method = MethodBox.SelectedItem
            ' Val reads only a leading number, so blank or non-numeric text gives 0 delay days.
            Days = Val(TextBox2.Text)
            Value = TextBox1.Text
            ' Only the "Always" method may be saved with an empty info value.
            If Method <> "Always" Then
                If Value = "" Then
                    MsgBox("Inter the Info Value criteria")
                    Exit Sub
                End If
            End If

            ' Rule numbers count separately for each source job type. If type 5 already has rules
            ' 1 to 3, Max returns 3 and the new rule is 4. If it has none, Max returns NULL,
            ' MaxRuleNo stays 0, and the first rule is 1.
            SQL = "Select Max(RuleNo) from Brules WHERE (FromJobTypeID = " & FromJobTypeID.ToString & ");"

            If OpenRSreadOnly(MAXRS, SQL) = True Then
                If IsDBNull(MAXRS.Item(0).Item(0)) = False Then
                    MaxRuleNo = MAXRS.Item(0).Item(0)
                End If
            End If

            RuleNo = MaxRuleNo + 1
            SQL = "Insert into Brules (FromJobTypeID, RuleNo, ToJobTypeID, HeaderID, Method, InfoValue, DelayDays)"
            SQL = SQL & " VALUES (" & FromJobTypeID.ToString
            SQL = SQL & ", " & RuleNo.ToString
            SQL = SQL & ", " & ToJobTypeID.ToString
            SQL = SQL & ", " & JobTemplateID.ToString
            ' Single quotes in the text values are doubled so they stay inside the SQL string
            ' literals. The integer values are appended as they are.
            SQL = SQL & ", '" & Replace(Method, "'", "''") & "'"
            SQL = SQL & ", '" & Replace(Value, "'", "''") & "'"
            SQL = SQL & ", " & Days.ToString & ");"

            Errmessage = ExecuteXML(SQL)
            ' The service answers "1 OK: ..." when the rule is saved; other text is its error, and
            ' the dialog stays open.
            If Not Errmessage.StartsWith("1") Then
                MsgBox(Errmessage)
                Exit Sub
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogNewBrule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SQL As String
        Loadbusy = True

        Try
            JobTypeDS = New DataSet("Jobcardnames")
            TemplateDS = New DataSet("JobInfoTemplate")
            Grid1.AutoGenerateColumns = False
            Grid2.AutoGenerateColumns = False
            Grid3.AutoGenerateColumns = False

            SQL = "Select JobTypeID, JobType from JobTypes;"
            JobTypeDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)

            ' Each job type grid gets its own view of the same table. If both grids were bound to
            ' one view, they would share a position, and choosing a row in one grid would move the
            ' other.
            JtDv1 = New DataView(JobTypeDS.Tables(0), "", "JobType", DataViewRowState.CurrentRows)

            Grid1.Columns(0).DataPropertyName = "JobTypeID"
            Grid1.Columns(1).DataPropertyName = "JobType"
            Grid1.DataSource = JtDv1

            JtDv2 = New DataView(JobTypeDS.Tables(0), "", "JobType", DataViewRowState.CurrentRows)
            Grid2.Columns(0).DataPropertyName = "JobTypeID"
            Grid2.Columns(1).DataPropertyName = "JobType"
            Grid2.DataSource = JtDv2

            SQL = "Select JobtypeID, HeaderID, InfoHeader From JobTemplates;"

            TemplateDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
            Tdv = New DataView(TemplateDS.Tables(0), "JobTypeID=0", "InfoHeader", DataViewRowState.CurrentRows) 'initial filter, dont want to see the first page

            Grid3.Columns(0).DataPropertyName = "JobTypeID"
            Grid3.Columns(1).DataPropertyName = "HeaderID"
            Grid3.Columns(2).DataPropertyName = "InfoHeader"
            Grid3.DataSource = Tdv

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Loadbusy = False
    End Sub

    Private Sub Grid1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEnter
        Dim FirstColumnValue As String

        ' Binding the grids during load raises CellEnter before Tdv exists. This guard keeps those
        ' events from touching it.
        If Loadbusy = True Then Exit Sub
        Try
            If Grid1.CurrentRow Is Nothing Then Exit Sub
            FirstColumnValue = Grid1.CurrentRow.Cells(0).Value
            ' Grid3 then lists only the templates whose JobTypeID matches the entered source job
            ' type.
            Tdv.RowFilter = "JobTypeID = " & FirstColumnValue.ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
