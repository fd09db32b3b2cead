''' <summary>
''' Edits the letter, email and SMS templates stored for each job type, and previews the letter
''' against a real job. Loading the form fills JobTypeList with the job types, sorted by name.
''' Choosing a type queries its three template columns into the text boxes and keeps that dataset
''' and query in form fields. Save writes the edited text back into that same row and sends the
''' dataset and query to the update service, so it acts on whichever type was last selected. Test
''' takes a job from the new jobs form and either passes an XML letter template to frmPrintXML or
''' wraps the field-replaced text in an HTML page for frmHTMLview.
''' </summary>
Public Class frmLetterTemplates
    ''' <summary>
    ''' sDS and sSQL hold the last selection's result and query; cmdSave_Click reuses both, so a
    ''' type must be selected before saving.
    ''' </summary>
    Dim sJobTypeID As Integer, sSQL As String, sDS As DataSet
    Private Sub frmLetterTemplates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim sDSjobTypes As DataSet = New DataSet
            Dim sDVjobType As DataView
            Dim sQuery As String = "SELECT JobTypeID, JobType FROM JobTypes;"
            sDSjobTypes = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sQuery)
            ' The empty row filter keeps all rows, and the sort on JobType orders the list by name
            ' rather than by ID.
            sDVjobType = New DataView(sDSjobTypes.Tables(0), "", "JobType", DataViewRowState.CurrentRows)
            JobTypeList.DisplayMember = "JobType"
            JobTypeList.DataSource = sDVjobType
            JobTypeList.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub JobTypeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JobTypeList.SelectedIndexChanged
        Try
            ' Binding or clearing the list can fire this event with index -1, so only a real
            ' selection triggers a query.
            If JobTypeList.SelectedIndex >= 0 Then
                sDS = New DataSet
                TextBox1.Text = ""
                TextBox2.Text = ""
                TextBox3.Text = ""
                ' SelectedItem is a row of the bound DataView, and column 0 is JobTypeID because
                ' the load query selects that column first.
                sJobTypeID = CInt(JobTypeList.SelectedItem(0))
                sSQL = "SELECT JobTypeID, SMStemplate, Emailtemplate, Lettertemplate"
                sSQL = sSQL & " FROM JobTypes WHERE (JobTypeID=" & sJobTypeID.ToString & ");"
                sDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, sSQL)
                ' Rows(0) assumes the ID matched a row. Null columns leave their box empty from
                ' the reset above.
                If Not IsDBNull(sDS.Tables(0).Rows(0).Item("Lettertemplate")) Then TextBox1.Text = CStr(sDS.Tables(0).Rows(0).Item("Lettertemplate"))
                If Not IsDBNull(sDS.Tables(0).Rows(0).Item("Emailtemplate")) Then TextBox2.Text = CStr(sDS.Tables(0).Rows(0).Item("Emailtemplate"))
                If Not IsDBNull(sDS.Tables(0).Rows(0).Item("SMStemplate")) Then TextBox3.Text = CStr(sDS.Tables(0).Rows(0).Item("SMStemplate"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            sDS.Tables(0).Rows(0).Item("Lettertemplate") = TextBox1.Text
            sDS.Tables(0).Rows(0).Item("Emailtemplate") = TextBox2.Text
            sDS.Tables(0).Rows(0).Item("SMStemplate") = TextBox3.Text
            ' The number the service returns is shown as the count of rows updated.
            MsgBox(gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, sSQL, sDS).ToString & " row updated.")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdtestLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdtestLetter.Click
        Try
            'get the currently selected job in the new jobs grid.
            If NewJobsOpen = False Then
                MsgBox("Select a job in the new jobs list to test this letter with")
                frmNewJobs.MdiParent = frmMDI
                frmNewJobs.Show()
                frmNewJobs.WindowState = FormWindowState.Normal
                frmNewJobs.BringToFront()
                Exit Sub
            End If
            Dim sJobNo As Integer
            ' A selected row in Grid1 takes priority, then the current row. With neither, job
            ' number 0 is used.
            If frmNewJobs.Grid1.SelectedRows.Count > 0 Then
                sJobNo = CInt(frmNewJobs.Grid1.SelectedRows(0).Cells("JobNo").Value)
            Else
                If frmNewJobs.Grid1.CurrentRow Is Nothing Then
                    sJobNo = 0
                Else
                    sJobNo = CInt(frmNewJobs.Grid1.CurrentRow.Cells("JobNo").Value)
                End If
            End If
            'then build everything.
            Dim templatetxt As String, HTMLtext As String, sTxt As String
            templatetxt = TextBox1.Text
            ' Only TextBox1, the letter template, is tested. XML templates go to the print form
            ' and anything else is treated as HTML.
            If IsXML(templatetxt) = True Then
                frmPrintXML.MdiParent = frmMDI
                frmPrintXML.Show()
                frmPrintXML.WindowState = FormWindowState.Normal
                frmPrintXML.BringToFront()
                frmPrintXML.RadioButton1.Checked = True
                ' ReDim (1) gives indices 0 and 1, and the job is stored at index 1. A slider
                ' maximum of 0 and counts of "1" present a single-job run.
                ReDim frmPrintXML.JobList(1)
                frmPrintXML.XMLtemplate = templatetxt
                frmPrintXML.TemplateDoc.LoadXml(templatetxt)
                frmPrintXML.MustLoadTemplate = False        'reuse the template.
                frmPrintXML.JobList(1) = sJobNo
                frmPrintXML.Slider.Value = 0
                frmPrintXML.Slider.Maximum = 0
                frmPrintXML.LblJobCardNo.Text = sJobNo.ToString
                frmPrintXML.lblCount.Text = "1"
                frmPrintXML.lblTotCount.Text = "1"
                frmPrintXML.LoadLetter(sJobNo, True)
            Else
                ' Job fields are substituted first, then the result is placed inside a generated
                ' page whose title is the job number.
                HTMLtext = ReplaceJobFields(templatetxt, sJobNo)
                sTxt = ""
                Dim sHeader As String = "<html><head>"
                sTxt += sHeader & vbCrLf
                sHeader = "<base href=""file://"" />" & _
                "<base target=""_blank"" />"
                sTxt += sHeader & vbCrLf
                sHeader = "<title>" & sJobNo.ToString & "</title>"
                sTxt += sHeader & vbCrLf
                sHeader = "</head>"
                sTxt += sHeader & vbCrLf
                sHeader = "<body>"
                sTxt += sHeader & vbCrLf
                sTxt = sTxt & HTMLtext
                sHeader = "</body></html>"
                sTxt += sHeader & vbCrLf
                frmHTMLview.MdiParent = frmMDI
                frmHTMLview.Show()
                frmHTMLview.WindowState = FormWindowState.Normal
                frmHTMLview.BringToFront()
                frmHTMLview.WebBrowser1.DocumentText = sTxt
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
