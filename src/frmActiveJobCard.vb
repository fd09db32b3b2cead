' Shows one job as a card and records its completion. On load, the Jobs table's columns become
' read-only label and box pairs in Panel1. LoadJobCard fills those pairs from one job joined with
' its type, and rebuilds Panel2 from that type's template rows, each an info box or option list
' prefilled from the job's JobInfo text. Saving packs Panel2's values back into JobInfo, marks the
' job completed through the data service, then drops the job from the new-jobs grid selection and
' moves on to another selected job. The Panel1 boxes must exist before LoadJobCard runs, since it
' writes into them by column index.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Math

Public Class frmActiveJobCard
    ''' <summary>
    ''' FieldHeaders and FieldBoxes hold Panel1's fixed job columns, created once at load; the other
    ''' three arrays hold Panel2's per-type controls, rebuilt on every LoadJobCard.
    ''' </summary>
    Dim FieldHeaders As HeaderArray
    Dim FieldBoxes As TextBoxArray
    Dim LabelHeaders As HeaderArray
    Dim ChoiceBoxes As ChoiceListArray
    Dim InfoBoxes As TextBoxArray
    ''' <summary>
    ''' Both are taken from the loaded row; the type ID chooses which templates and options
    ''' LoadJobCard queries.
    ''' </summary>
    Dim sJobNo As Integer, sJoBTypeID As Integer

    Private Sub frmActiveJobCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Linelink As String, tmpText As String, Sql As String, FieldName As String
        Dim ky As Integer, vl As Integer
        Dim rs As New DataView, rsHeader As New DataView, FieldNo As Integer
        Dim ArrayNo As Integer = 0, RowNo As Integer = 0, ColNo As Integer = 0
        Dim Hpos As Integer, Vpos As Integer, boxtype As String = ""
        Dim HeaderLabel As Label, InfoBox As TextBox, InfoCombo As ComboBox, LabelBox As TextBox

        FieldHeaders = New HeaderArray(Panel1)
        FieldBoxes = New TextBoxArray(Panel1)
        LabelHeaders = New HeaderArray(Panel2)
        ChoiceBoxes = New ChoiceListArray(Panel2)
        InfoBoxes = New TextBoxArray(Panel2)

        ' JobNo 0 is used only to get the Jobs column layout; the rows it returns are not read.
        Sql = "Select * From Jobs Where (JobNo = 0);"
        If OpenRSreadOnly(rs, Sql) Then
        End If
        ' One label and box pair is made per column in table order, so box index n matches Jobs
        ' column n, which LoadJobCard depends on.
        For vl = 0 To rs.Table.Columns.Count - 1
            If rs.Table.Columns(vl).ColumnName = "JobInfo" Then
                ' JobInfo still gets a pair, hidden, so the indexes of later columns stay aligned;
                ' its contents are broken out into Panel2 instead.
                Vpos = 110 - 10
                Hpos = 800 - 0
                HeaderLabel = FieldHeaders.AddNewLabel(rs.Table.Columns(vl).ColumnName, Hpos, Vpos)
                HeaderLabel.Visible = False
                InfoBox = FieldBoxes.AddNewBox(rs.Table.Columns(vl).ColumnName, Hpos + (70 + 50), Vpos)
                InfoBox.Visible = False
                InfoBox.ReadOnly = True
            Else
                ' Two columns per row, 350 px apart and 22 px down. For example, the fifth visible
                ' column (RowNo = 2, ColNo = 0) sits at x 10, y 108.
                Vpos = 64 + (RowNo * 22)
                Hpos = 10 + (ColNo * 350)
                HeaderLabel = FieldHeaders.AddNewLabel(rs.Table.Columns(vl).ColumnName, Hpos, Vpos)
                InfoBox = FieldBoxes.AddNewBox(rs.Table.Columns(vl).ColumnName, Hpos + (70 + 50), Vpos)
                InfoBox.ReadOnly = True
                InfoBox.Height = 20
                InfoBox.ScrollBars = ScrollBars.None
                ColNo += 1
                If ColNo > 1 Then
                    ColNo = 0
                    RowNo += 1
                End If
            End If
        Next vl
        ' The second box receives the type name from the join in LoadJobCard, so its header is
        ' renamed to match.
        FieldHeaders(1).Text = "Job Type"
    End Sub

    ''' <summary>
    ''' Clears the previous job's controls, fills Panel1 from the job row and builds Panel2 from the
    ''' job type's template. Any exception is reported in a message box.
    ''' </summary>
    Public Sub LoadJobCard(ByVal JobNo As Integer)
        Dim Sql As String, FieldName As String, LabelText As String, FieldNo As Integer
        Dim ColNo As Integer = 0, linelink As String = "", tmpText As String = "", RowNo As Integer = 0
        Dim Hpos As Integer, Vpos As Integer, ky As Integer, vl As Integer
        Dim rs As New DataView, rsHeader As New DataView, rsInfoOptions As New DataView
        Dim boxtype As String, JobType As String, FilterText As String
        Dim HeaderLabel As Label, InfoBox As TextBox, InfoCombo As ComboBox, LabelBox As TextBox

        Try
            ' Each upper bound is fixed when its loop starts, so Remove is called once for each
            ' control present at entry.
            For ky = 0 To LabelHeaders.Count - 1
                LabelHeaders.Remove()
            Next
            For ky = 0 To ChoiceBoxes.Count - 1
                ChoiceBoxes.Remove()
            Next
            For ky = 0 To InfoBoxes.Count - 1
                InfoBoxes.Remove()
            Next
            For ky = 0 To FieldBoxes.Count - 1
                FieldBoxes(ky).Text = ""
            Next
            TextBox1.Text = JobNo.ToString
            ' JobType comes first in the result, so result column vl is Jobs column vl - 1, the
            ' index its box got at load.
            Sql = "SELECT JobTypes.JobType, Jobs.*"
            Sql = Sql & " FROM Jobs INNER JOIN JobTypes ON Jobs.JobTypeID = JobTypes.JobTypeID"
            Sql = Sql & " WHERE (Jobs.JobNo=" & JobNo.ToString & ");"
            If OpenRSreadOnly(rs, Sql) Then
                ' An unknown number leaves Panel2 empty and Panel1 blank after the message.
                If rs.Count < 1 Then
                    MsgBox("Job not found")
                    Exit Sub
                End If
                JobType = rs(0)("JobType")
                sJobNo = rs(0)("JobNo")
                sJoBTypeID = rs(0)("JobTypeID")
                For vl = 1 To rs.Table.Columns.Count - 1
                    ' Null columns keep the blank text set above.
                    If Not IsDBNull(rs(0).Item(vl)) Then
                        FieldBoxes(vl - 1).Text = rs(0).Item(vl)
                    End If
                Next vl
                FieldBoxes(1).Text = JobType

                ' A null JobInfo becomes an empty string, so every header is looked up in empty
                ' text rather than a null.
                If IsDBNull(rs(0).Item("JobInfo")) Then
                    linelink = ""
                Else
                    linelink = rs(0).Item("JobInfo")
                End If

                Sql = "SELECT HeaderID, OptionID, InfoOption, RankNo"
                Sql = Sql & " FROM InfoOptions"
                Sql = Sql & " WHERE (JobTypeID=" & sJoBTypeID.ToString & ");"
                If OpenRSreadOnly(rsInfoOptions, Sql) Then
                    ' Sorting by RankNo fixes the order in which each option list's entries are
                    ' added below.
                    rsInfoOptions.Sort = "RankNo"
                End If

                Sql = "SELECT HeaderID, InfoHeader, PageNo, RankNo, InputboxType"
                Sql = Sql & " FROM  JobTemplates"
                Sql = Sql & " WHERE (JobTypeID=" & sJoBTypeID.ToString & ");"
                If OpenRSreadOnly(rsHeader, Sql) Then
                    Sql = "Pageno, RankNo"
                    rsHeader.Sort = Sql
                    RowNo = 0
                    ColNo = 0
                    ' Two controls per row, 350 px apart and 48 px down; for example the fourth
                    ' template row (vl 3) is RowNo 1, ColNo 1, giving x 360, y 68 and its input at
                    ' x 480.
                    For vl = 0 To rsHeader.Count - 1
                        Hpos = 10 + (ColNo * 350)
                        Vpos = 20 + (RowNo * 48)
                        FieldNo = rsHeader(vl).Item("HeaderID")
                        LabelText = rsHeader(vl).Item("InfoHeader")
                        boxtype = rsHeader(vl).Item("InputboxType")
                        tmpText = GetInfoVal(linelink, FieldNo)
                        HeaderLabel = LabelHeaders.AddNewLabel(LabelText, Hpos, Vpos)
                        ' L makes a read-only box, C an option list, and any other type an
                        ' editable box; each input is created with the header ID, the same key
                        ' GetInfoVal used to find its stored value.
                        If boxtype = "L" Then
                            InfoBox = InfoBoxes.AddNewBox(FieldNo.ToString, Hpos + (70 + 50), Vpos)
                            InfoBox.ReadOnly = True
                            InfoBox.Text = tmpText
                        Else
                            If boxtype = "C" Then
                                InfoCombo = ChoiceBoxes.AddNewCombo(FieldNo.ToString, Hpos + (70 + 50), Vpos)
                                FilterText = "HeaderID = " & FieldNo.ToString
                                ' The filter limits the sorted options to this header. If several
                                ' options equal the stored value, the last one stays selected; no
                                ' match leaves the list unselected, which Save rejects.
                                rsInfoOptions.RowFilter = FilterText
                                For ky = 0 To rsInfoOptions.Count - 1
                                    InfoCombo.Items.Add(rsInfoOptions(ky)("InfoOption"))
                                    If rsInfoOptions(ky)("InfoOption") = tmpText Then InfoCombo.SelectedIndex = InfoCombo.Items.Count - 1
                                Next ky
                            Else
                                InfoBox = InfoBoxes.AddNewBox(FieldNo.ToString, Hpos + (70 + 50), Vpos)
                                InfoBox.Text = tmpText
                            End If
                        End If
                        ColNo += 1
                        If ColNo > 1 Then
                            RowNo += 1
                            ColNo = 0
                        End If
                    Next vl
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a choice in every option list, then rebuilds JobInfo from Panel2 and marks the job
    ''' completed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim Sql As String, jd As Integer, records As Integer
        Dim Localds As DataSet, Locatedrow As DataRow, tmpText As String = ""
        Dim ky As Integer
        Try
            ' Val reads the leading number, so text that does not start with digits gives job 0.
            jd = Val(TextBox1.Text)
            Sql = "Select * From Jobs Where (JobNo = " & jd.ToString & ");"
            For ky = 0 To ChoiceBoxes.Count - 1
                If ChoiceBoxes(ky).SelectedIndex < 0 Then
                    MsgBox("Please choose an option in the selection boxes.")
                    Exit Sub
                End If
            Next ky

            ' The row is edited in this dataset and sent back by UpdateData with the same query; a
            ' zero count from it only shows a message.
            Localds = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Sql)
            If Localds.Tables(0).Rows.Count > 0 Then
                Locatedrow = Localds.Tables(0).Rows(0)
                ' JobInfo becomes Tag=value pairs, each ending in |, text boxes first and then
                ' option lists; for example boxes tagged 4 and 7 holding A and B give 4=A|7=B|.
                For ky = 0 To InfoBoxes.Count - 1
                    tmpText = tmpText + InfoBoxes(ky).Tag + "=" + InfoBoxes(ky).Text + "|"
                Next
                For ky = 0 To ChoiceBoxes.Count - 1
                    tmpText = tmpText + ChoiceBoxes(ky).Tag + "=" + ChoiceBoxes(ky).SelectedItem.ToString + "|"
                Next
                Locatedrow("JobInfo") = tmpText
                Locatedrow("CompleteDate") = DateTimePicker1.Value
                Locatedrow("DoneBy") = gUserName
                Locatedrow("JobStatus") = "COMPLETED"
                records = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, Sql, Localds)
                If records = 0 Then
                    MsgBox("No rows were updated.")
                End If
            Else
                MsgBox("Job number not found")
            End If

            ' This runs after any save outcome, including a missing job. A job not among the
            ' selected rows leaves SelIndex equal to the count, so nothing is deleted and the
            ' first selected row is loaded.
            If NewJobsOpen Then
                If frmNewJobs.Grid1.SelectedRows.Count > 0 Then
                    Dim SelIndex As Integer
                    For SelIndex = 0 To frmNewJobs.Grid1.SelectedRows.Count - 1
                        If frmNewJobs.Grid1.SelectedRows(SelIndex).Cells("JobNo").Value = jd Then
                            Exit For
                        End If
                    Next
                    If SelIndex < frmNewJobs.Grid1.SelectedRows.Count Then frmNewJobs.DeleteRow(frmNewJobs.Grid1.SelectedRows(SelIndex))
                    ' After removal the following selected row takes index SelIndex. If there is none,
                    ' it wraps to the first one.
                    If frmNewJobs.Grid1.SelectedRows.Count > SelIndex Then
                        jd = frmNewJobs.Grid1.SelectedRows(SelIndex).Cells("JobNo").Value
                        LoadJobCard(jd)
                    Else
                        If frmNewJobs.Grid1.SelectedRows.Count > 0 Then
                            jd = frmNewJobs.Grid1.SelectedRows(0).Cells("JobNo").Value
                            LoadJobCard(jd)
                        Else
                            Me.Close()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Acts as next: if the typed job is in the grid selection, the following selected job is
    ''' loaded; otherwise the typed number itself is loaded.
    ''' </summary>
    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        Dim JobNo As Integer, SelIndex As Integer, found As Boolean
        found = False
        JobNo = Val(TextBox1.Text)
        If NewJobsOpen Then
            If frmNewJobs.Grid1.SelectedRows.Count > 0 Then
                For SelIndex = 0 To frmNewJobs.Grid1.SelectedRows.Count - 1
                    If frmNewJobs.Grid1.SelectedRows(SelIndex).Cells("JobNo").Value = JobNo Then
                        found = True
                        Exit For
                    End If
                Next
                If found = True Then
                    ' With three selected rows and the typed job at index 2, SelIndex rolls to 0
                    ' and the first selected job is shown.
                    If SelIndex < frmNewJobs.Grid1.SelectedRows.Count - 1 Then
                        SelIndex = SelIndex + 1
                    Else
                        SelIndex = 0 ' roll over
                    End If
                    JobNo = frmNewJobs.Grid1.SelectedRows(SelIndex).Cells("JobNo").Value
                    LoadJobCard(JobNo)
                End If
            End If
        End If
        If Not found Then
            LoadJobCard(JobNo)
        End If
    End Sub
End Class
