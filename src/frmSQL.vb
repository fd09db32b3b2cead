Public Class frmSQL

    Dim DS As DataSet
    Dim SelectSQL As String = ""

    Private Sub frmSQL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Display Pending Jobs
        Dim sSQL As String

        sSQL = "Select JobNo, AssignedTo, Latitude, Longitude From Jobs Where (CompleteDate is Null);"
        Me.TextBox1.Text = sSQL

    End Sub

    Private Sub cmdRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRun.Click
        Try

            Dim sSQL As String

            sSQL = Me.TextBox1.Text

            Me.Grid1.Columns.Clear()

            ' The match is case-insensitive and only at the start of the text, so a statement that
            ' has SELECT only inside it, such as an update with a subquery, is executed.
            If UCase(sSQL).TrimStart().StartsWith("SELECT") Then
                ' SelectSQL is cleared with DS, so Update never sends a data set with another
                ' statement's select.
                SelectSQL = ""
                DS = New DataSet
                DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)

                Me.Grid1.DataSource = DS.Tables(0)
                ' Set only after the grid binds, so if the query throws, Update finds nothing to
                ' send.
                SelectSQL = sSQL
            Else
                MsgBox(gXMLdbservice.ExecuteQuery(gGroupname, gUserName, gPassword, sSQL))
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try

            If SelectSQL = "" Then
                MsgBox("Nothing to update")
                Exit Sub
            End If

            If DS Is Nothing Then
                MsgBox("Nothing to update")
                Exit Sub
            End If

            If DS.Tables(0).Rows.Count < 1 Then
                MsgBox("Nothing to update")
                Exit Sub
            End If

            Dim r As Integer

            ' Edits are sent back together with the select text that produced DS.
            r = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SelectSQL, DS)

            MsgBox(r.ToString & " rows updated.")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
