''' <summary>
''' Moves one job's required date: on load it takes the job number from frmMap's right-click tag,
''' and on OK it reads that job's row through gXMLdbservice, sets ReqDate to the calendar selection
''' and writes it back.
''' </summary>
Public Class DialogReschedule
    Dim SelJobNo As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            Dim sSQL As String
            Dim rowJob As DataRow
            Dim dsJob As DataSet
            Dim SelD As DateTime
            SelD = MonthCalendar1.SelectionStart
            Dim updatecount As Integer
            Dim msg As String
            msg = "OK to Re-schedule Job " & SelJobNo.ToString & " to " & vbCrLf & SelD.ToLongDateString
            If MsgBox(msg, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
            ' The same query text is passed to UpdateData along with the edited DataSet.
            sSQL = "Select JobNo, ReqDate from Jobs WHERE (JobNo = " & SelJobNo.ToString & ");"
            dsJob = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
            ' If no row matches, this throws and the Catch shows the message, so the dialog stays
            ' open.
            rowJob = dsJob.Tables(0).Rows(0)
            rowJob("ReqDate") = SelD
            updatecount = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, sSQL, dsJob)
            If updatecount = 0 Then MsgBox("No rows were updated.")
            Me.DialogResult = Windows.Forms.DialogResult.OK    'for parent to look at
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogReschedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim SelTag As String
            Dim TagFields() As String
            SelTag = frmMap.RightMouseTag
            TagFields = Split(SelTag, "|")
            SelJobNo = 0
            ' The tag is pipe-separated. For "Name|a|b|2|57" the header becomes "Name" and the job
            ' becomes 57. A shorter tag throws here, and SelJobNo stays 0.
            If TagFields(3) = "2" Or TagFields(3) = "3" Then
                SelJobNo = CInt(Val(TagFields(4)))
                lblHead.Text = TagFields(0)
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class
