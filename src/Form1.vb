''' <summary>
''' Edits job card definitions: job types, the header fields on each type's card template, the
''' choice options under a header, and the rules that move between card pages. On load it reads four
''' tables through gXMLdbservice, wraps each in a DataView and binds the views to the grids. Picking
''' a job type narrows the template, option and rule views to that type, and picking a header
''' narrows the options further to that header. All edits stay in the DataSets until the save
''' button. Save closes pending grid edits, normalises header names, and sends each changed DataSet
''' back with its own select string. TemplateOpen is set at the end of load and cleared on dispose.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Each DataSet holds the loaded table, and its DataView is what the grid binds to and what the
    ''' row filters narrow. Rows added to the DataSet table appear in the grid when they match the
    ''' current filter.
    ''' </summary>
    Dim DSJobtypes As DataSet
    Dim DVJobtypes As DataView

    Dim DSTemplates As DataSet
    Dim DVTemplates As DataView

    Dim DSOptions As DataSet
    Dim DVOptions As DataView

    Dim DSrules As DataSet
    Dim DVrules As DataView

    ''' <summary>
    ''' The select strings are kept because save passes the same string with the DataSet to
    ''' UpdateData, so each string fixes the columns that are written back.
    ''' </summary>
    Dim SQLJT As String
    Dim SQLTemplate As String
    Dim SQLRules As String
    Dim SQLOptions As String


    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        TemplateOpen = False
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' These named DataSets are replaced by whatever SelectQuery returns a few lines down,
            ' so the names given here do not carry through.
            DSJobtypes = New DataSet("Jobcardnames")
            DSTemplates = New DataSet("JobInfoTemplate")
            DSOptions = New DataSet("InfoOptions")
            DSrules = New DataSet("Pagerules")
            SQLJT = "Select JobTypeID, JobType, JobMinutes, IsFieldTask From JobTypes;"
            SQLTemplate = "Select JobTypeID, HeaderID, InfoHeader, PageNo, RankNo, InputBoxType From JobTemplates;"
            SQLOptions = "Select JobTypeID, HeaderID, OptionID, InfoOption, RankNo From InfoOptions;"
            SQLRules = "Select JobTypeID, FromPage, HeaderID, InfoValue, ToPage, Method FROM Pagerules;"

            DSJobtypes = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQLJT)
            ' The job type view is unfiltered and sorted by id, so every job type is listed.
            DVJobtypes = New DataView(DSJobtypes.Tables(0), "", "JobTypeID", DataViewRowState.CurrentRows)

            DSTemplates = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQLTemplate)
            ' Until a job type is picked, the filter shows only rows with JobTypeID 0. Sorting by
            ' page and then rank shows the headers in card order.
            DVTemplates = New DataView(DSTemplates.Tables(0), "JobTypeID=0", "PageNo, RankNo", DataViewRowState.CurrentRows)
            ' With auto columns off, the designer columns are mapped by index, so the grid's
            ' column order must match these assignments.
            GridTemplate.AutoGenerateColumns = False
            GridTemplate.Columns(0).DataPropertyName = "JobTypeID"
            GridTemplate.Columns(1).DataPropertyName = "HeaderID"
            GridTemplate.Columns(2).DataPropertyName = "InfoHeader"
            GridTemplate.Columns(3).DataPropertyName = "PageNo"
            GridTemplate.Columns(4).DataPropertyName = "InputboxType"
            GridTemplate.Columns(5).DataPropertyName = "RankNo"
            GridTemplate.DataSource = DVTemplates

            DSOptions = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQLOptions)
            DVOptions = New DataView(DSOptions.Tables(0), "JobTypeID=0", "RankNo", DataViewRowState.CurrentRows)
            ' This grid builds its columns from the select order, so columns 0 to 2 are JobTypeID,
            ' HeaderID and OptionID, and column 4 is RankNo.
            GridOptions.DataSource = DVOptions
            GridOptions.Columns(0).Visible = False
            GridOptions.Columns(1).Visible = False
            GridOptions.Columns(2).Visible = False
            GridOptions.Columns(4).Width = 50

            ' The rules select adds an empty InfoHeader column so the grid can show each rule's
            ' header name. SetHeadersInRules fills it from the templates.
            SQLRules = "Select JobTypeID, FromPage, HeaderID, '' AS InfoHeader, InfoValue, ToPage, Method, RankNo FROM Pagerules;"
            DSrules = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQLRules)
            DVrules = New DataView(DSrules.Tables(0), "JobTypeID=0", "RankNo, ToPage", DataViewRowState.CurrentRows)
            GridRules.AutoGenerateColumns = False
            GridRules.Columns(0).DataPropertyName = "JobTypeID"
            GridRules.Columns(1).DataPropertyName = "HeaderID"
            GridRules.Columns(2).DataPropertyName = "FromPage"
            GridRules.Columns(3).DataPropertyName = "ToPage"
            GridRules.Columns(4).DataPropertyName = "InfoHeader"
            GridRules.Columns(5).DataPropertyName = "Method"
            GridRules.Columns(6).DataPropertyName = "InfoValue"
            GridRules.Columns(7).DataPropertyName = "RankNo"
            GridRules.DataSource = DVrules
            ' The string used for saving is reset to one without the display-only InfoHeader
            ' column. The rules string set above is therefore never sent.
            SQLRules = "Select JobTypeID, FromPage, HeaderID, InfoValue, ToPage, Method, RankNo FROM Pagerules;"


            GridJT.AutoGenerateColumns = False
            GridJT.Columns(0).DataPropertyName = "JobTypeID"
            GridJT.Columns(1).DataPropertyName = "JobType"
            GridJT.Columns(2).DataPropertyName = "IsFieldTask"
            GridJT.Columns(3).DataPropertyName = "JobMinutes"
            GridJT.DataSource = DVJobtypes

            If GridJT.RowCount > 0 Then
                GridJT.Rows(0).Cells(0).Selected = False
                GridJT.Rows(0).Cells(0).Selected = True
            End If

            ' Runs once after the grids are bound, so names are normalised and missing page, rank
            ' and type values are filled before any edit.
            CheckInfoHeaders()

            Dim tx As String
            ' The legend for the InputboxType codes. Only type C headers accept options, as
            ' cmdAddOption checks.
            tx = "T = Text input"
            tx &= vbCrLf & "N = Number input"
            tx &= vbCrLf & "C = Choice List"
            tx &= vbCrLf & "L = Info Label"
            LblInfo.Text = tx
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This sits outside the Try, so TemplateOpen is set even if loading failed.
        TemplateOpen = True
    End Sub

    ''' <summary>
    ''' Writes each visible rule's header name into its InfoHeader column. It covers only the rules
    ''' in the current job type filter, so it is re-run whenever that filter or a header name
    ''' changes.
    ''' </summary>
    Private Sub SetHeadersInRules()
        Dim HID As Integer
        Dim words As String
        Dim JT As Integer
        For JDV As Integer = 0 To DVrules.Count - 1
            JT = DVrules(JDV)("JobTypeID")
            HID = DVrules(JDV)("HeaderID")
            words = GetHeaderName(JT, HID)
            DVrules(JDV)("InfoHeader") = words
        Next
    End Sub

    ''' <summary>
    ''' Scans the filtered template view in a straight line and returns the first matching header's
    ''' name. It returns "" when nothing matches, including headers of a job type other than the one
    ''' currently shown. Appending "" turns a DBNull name into "".
    ''' </summary>
    Private Function GetHeaderName(ByVal JobTypeID As Integer, ByVal HeaderID As Integer) As String
        Dim tx As String
        tx = ""
        For JT As Integer = 0 To DVTemplates.Count - 1
            If DVTemplates(JT)("JobTypeID") = JobTypeID Then
                If DVTemplates(JT)("HeaderID") = HeaderID Then
                    tx = DVTemplates(JT)("InfoHeader") & ""
                    Exit For
                End If
            End If
        Next
        Return tx
    End Function

    ''' <summary>
    ''' Keeps header names distinct from the Jobs table's column names and from each other within a
    ''' job type, and fills blank PageNo, RankNo and InputboxType. The query on JobNo 0 is read only
    ''' for its column names.
    ''' </summary>
    Private Sub CheckInfoHeaders()
        Dim DVtem As New DataView
        Dim SQL As String
        Dim InfoField() As String
        Try
            SQL = "Select * From Jobs Where JobNo = 0;"
            If OpenRSreadOnly(DVtem, SQL) Then
                Beep()
            End If
            ' One slot per Jobs column, holding that column's name.
            ReDim InfoField(0 To DVtem.Table.Columns.Count - 1)
            For C As Integer = 0 To DVtem.Table.Columns.Count - 1
                InfoField(C) = DVtem.Table.Columns(C).ColumnName
            Next
            Dim Hw As String, JT As Integer, JY As Integer
            ' First pass: a header that matches a Jobs column name, ignoring case, gets "1"
            ' appended. For example, if Jobs has a column Status, a header "status" becomes
            ' "status1". The compare keeps using the old text, so the renamed value is not checked
            ' again in this pass.
            For JW As Integer = 0 To DSTemplates.Tables(0).Rows.Count - 1
                ' A deleted header keeps its place in the table until the save, but not its values.
                If DSTemplates.Tables(0).Rows(JW).RowState = DataRowState.Deleted Then Continue For
                Hw = DSTemplates.Tables(0).Rows(JW).Item("InfoHeader") & ""
                For JY = 0 To UBound(InfoField)
                    If UCase(Hw) = UCase(InfoField(JY)) Then
                        DSTemplates.Tables(0).Rows(JW).Item("InfoHeader") = Hw & "1"
                    End If
                Next
            Next
            ' Second pass: each row is compared only with earlier rows of the same job type, so
            ' the first occurrence keeps its name. For example, "Notes" then "notes" in type 3
            ' leaves "Notes" and gives "notes1".
            For JW As Integer = 0 To DSTemplates.Tables(0).Rows.Count - 1
                If DSTemplates.Tables(0).Rows(JW).RowState = DataRowState.Deleted Then Continue For
                Hw = DSTemplates.Tables(0).Rows(JW).Item("InfoHeader") & ""
                JT = DSTemplates.Tables(0).Rows(JW).Item("JobTypeID")
                For JY = 0 To JW - 1
                    If DSTemplates.Tables(0).Rows(JY).RowState <> DataRowState.Deleted AndAlso JT = DSTemplates.Tables(0).Rows(JY).Item("JobTypeID") Then
                        If UCase(Hw) = UCase(DSTemplates.Tables(0).Rows(JY).Item("InfoHeader") & "") Then
                            DSTemplates.Tables(0).Rows(JW).Item("InfoHeader") = Hw & "1"
                        End If
                    End If
                Next
                ' Defaults are page 0, rank 0 and input type T.
                If IsDBNull(DSTemplates.Tables(0).Rows(JW).Item("PageNo")) Then DSTemplates.Tables(0).Rows(JW).Item("PageNo") = 0
                If IsDBNull(DSTemplates.Tables(0).Rows(JW).Item("RankNo")) Then DSTemplates.Tables(0).Rows(JW).Item("RankNo") = 0
                If IsDBNull(DSTemplates.Tables(0).Rows(JW).Item("InputboxType")) Then DSTemplates.Tables(0).Rows(JW).Item("InputboxType") = "T"
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Column 1 is the job type name. It is cleaned with RemoveFunnies and cut to 128 characters,
    ''' and the cell is rewritten with a beep only when that changed it. Any exception, such as a
    ''' DBNull name, is swallowed.
    ''' </summary>
    Private Sub GridJT_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridJT.CellEndEdit
        Dim JobName As String
        Dim JN As String
        Try
            If e.RowIndex >= 0 And e.ColumnIndex = 1 Then
                JobName = GridJT.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                JN = Mid(RemoveFunnies(JobName), 1, 128)
                If JN <> JobName Then
                    GridJT.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = JN
                    Beep()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The same filter, for example "JobTypeID= 7", is applied to rules, templates and options, so
    ''' all three grids show only the selected job type. Header names are then refilled for the
    ''' newly visible rules. Options are narrowed further to one header by
    ''' GridTemplate_CurrentCellChanged.
    ''' </summary>
    Private Sub GridJT_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridJT.CurrentCellChanged
        Dim FL As String
        Try
            If GridJT.CurrentRow.Index >= 0 Then
                FL = "JobTypeID= " & GridJT.CurrentRow.Cells(0).Value.ToString
                TextBox2.Text = GridJT.CurrentRow.Cells(1).Value + " : Jobcard Template"
                TextBox3.Text = GridJT.CurrentRow.Cells(1).Value + " : Jobcard Page Rules"
                DVrules.RowFilter = FL
                DVTemplates.RowFilter = FL
                DVOptions.RowFilter = FL
                SetHeadersInRules()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Column 2 is the header name. Column 3 is the page number, and changing it gives the row the
    ''' next free rank on that page.
    ''' </summary>
    Private Sub GridTemplate_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridTemplate.CellEndEdit
        Dim FL As String
        Dim JN As String
        Dim Ri As Integer
        Dim RH As Integer
        Dim PN As Integer
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 2 Then
                ' A cleared name is DBNull in the bound cell and is read as "".
                FL = GridTemplate.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & ""
                JN = Mid(RemoveFunnies(FL), 1, 128)
                If JN <> FL Then
                    GridTemplate.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = JN
                    Beep()
                End If
                ' Renaming can create a clash, so the name checks run again. The rules grid is
                ' refreshed so it shows the new name.
                CheckInfoHeaders()
                SetHeadersInRules()

            ElseIf e.ColumnIndex = 3 Then 'Pageno
                RH = 0
                If IsDBNull(GridTemplate.Rows(e.RowIndex).Cells(3).Value) Then
                    Exit Sub
                End If
                PN = GridTemplate.Rows(e.RowIndex).Cells(3).Value
                ' The row's own rank is zeroed first so its old rank does not count. For example,
                ' if page 2 holds ranks 1 and 3, moving a row to page 2 finds 3 and gives it rank
                ' 4.
                GridTemplate.Rows(e.RowIndex).Cells(5).Value = 0
                For CI As Integer = 0 To DVTemplates.Count - 1
                    If Not IsDBNull(GridTemplate.Rows(CI).Cells(3).Value) Then
                        If GridTemplate.Rows(CI).Cells(3).Value = PN Then
                            If GridTemplate.Rows(CI).Cells(5).Value > RH Then
                                RH = GridTemplate.Rows(CI).Cells(5).Value
                            End If
                        End If
                    End If
                Next
                RH += 1
                GridTemplate.Rows(e.RowIndex).Cells(5).Value = RH
            End If

        End If

    End Sub

    ''' <summary>
    ''' When no header is selected, the filter falls back to JobTypeID 0. When one is, options are
    ''' limited to that job type and that HeaderID.
    ''' </summary>
    Private Sub GridTemplate_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridTemplate.CurrentCellChanged
        Dim FL As String
        FL = "JobTypeID = 0"
        Try
            If GridTemplate.CurrentRow.Index >= 0 And GridJT.CurrentRow.Index >= 0 Then
                If Not IsDBNull(GridTemplate.CurrentRow.Cells(1).Value) Then
                    FL = "(JobTypeID= " & GridJT.CurrentRow.Cells(0).Value.ToString & ")"
                    FL &= " AND (HeaderID = '" & GridTemplate.CurrentRow.Cells(1).Value.ToString & "')"
                    TextBox4.Text = GridTemplate.CurrentRow.Cells(2).Value
                End If
            End If
            DVOptions.RowFilter = FL
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Adds an option only under a type C header. The new OptionID is the highest id among the
    ''' options currently shown, plus one, and the rank and default text use the same number. For
    ''' example, ids 1, 2 and 5 give id 6, called "Option 6". The new row matches the current
    ''' filter, so it appears in the grid at once.
    ''' </summary>
    Private Sub cmdAddOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddOption.Click
        Dim HeadType As String
        Dim iOpt As Integer
        Dim NewRow As DataRow
        Try
            HeadType = GridTemplate.CurrentRow.Cells(4).Value
            If HeadType = "C" Then
                iOpt = 0
                For JOp As Integer = 0 To DVOptions.Count - 1
                    If DVOptions(JOp)("OptionID") > iOpt Then
                        iOpt = DVOptions(JOp)("OptionID")
                    End If
                Next
                iOpt += 1
                NewRow = DSOptions.Tables(0).NewRow
                NewRow("JobTypeID") = GridJT.CurrentRow.Cells(0).Value
                NewRow("HeaderID") = GridTemplate.CurrentRow.Cells(1).Value
                NewRow("OptionID") = iOpt
                NewRow("RankNo") = iOpt
                NewRow("InfoOption") = "Option " & iOpt.ToString
                DSOptions.Tables(0).Rows.Add(NewRow)
            Else
                MsgBox("Options can only be added to Headers of Type 'C'")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the next header for the selected job type from the headers currently shown. The
    ''' HeaderID is the highest plus one, the page is the highest page (at least 1), and the rank is
    ''' the highest rank on that page plus one. For example, for "Inspection" with headers 1 to 4
    ''' whose last page 2 has top rank 3, the result is id 5, page 2, rank 4, named "Inspec Field
    ''' 5".
    ''' </summary>
    Private Sub cmdAddHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddHeader.Click
        Dim NewRow As DataRow
        Dim HID As Integer = 0
        Dim JT As Integer
        Dim PN As Integer = 1
        Dim RH As Integer = 0
        Try
            If GridJT.CurrentRow Is Nothing Then Exit Sub
            JT = GridJT.CurrentRow.Cells(0).Value
            For JD = 0 To DVTemplates.Count - 1
                If DVTemplates(JD)("HeaderID") > HID Then HID = DVTemplates(JD)("HeaderID")
                If DVTemplates(JD)("Pageno") > PN Then PN = DVTemplates(JD)("PageNo")
            Next
            For JD = 0 To DVTemplates.Count - 1
                If DVTemplates(JD)("Pageno") = PN Then
                    If DVTemplates(JD)("RankNo") > RH Then RH = DVTemplates(JD)("RankNo")
                End If
            Next
            HID += 1
            RH += 1
            NewRow = DSTemplates.Tables(0).NewRow
            NewRow("JobTypeID") = JT
            NewRow("HeaderID") = HID
            NewRow("RankNo") = RH
            NewRow("InfoHeader") = Mid(GridJT.CurrentRow.Cells(1).Value, 1, 6) & " Field " & HID.ToString
            NewRow("InputboxType") = "T"
            NewRow("PageNo") = PN
            DSTemplates.Tables(0).Rows.Add(NewRow)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a rule on the selected header. The from page is asked for, defaulting to the
    ''' header's page. An empty answer cancels, and Val turns non-numeric text into 0. A second rule
    ''' for the same job type, header and from page is refused. New rules default to the next page,
    ''' method Equals and an empty value. RankNo is not set here.
    ''' </summary>
    Private Sub cmdNewRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewRule.Click
        Dim NewRow As DataRow
        Dim HT As Integer
        Dim HN As String
        Dim JT As Integer
        Dim FrmPage As Integer
        Dim FVal As String
        Dim tx As String
        Try
            If GridJT.CurrentRow Is Nothing Then Exit Sub
            If GridTemplate.CurrentRow Is Nothing Then
                MsgBox("Please enter Headers in the Job template first")
                Exit Sub
            End If
            JT = GridJT.CurrentRow.Cells(0).Value
            FrmPage = GridTemplate.CurrentRow.Cells(3).Value
            HT = GridTemplate.CurrentRow.Cells(1).Value
            HN = GetHeaderName(JT, HT)
            tx = "The New page rule will act on the contents of '" + HN + "'"
            tx &= vbCrLf + "Enter the page number in the job card where this rule must apply:"
            FVal = InputBox(tx, "FROM PAGE", FrmPage.ToString)
            If FVal = "" Then Exit Sub
            FrmPage = Val(FVal)
            Dim RuleExists As Boolean
            RuleExists = False
            ' Only rules in the current filter are checked, which is the selected job type.
            For JD = 0 To DVrules.Count - 1
                If DVrules(JD)("JobTypeID") = JT Then
                    If DVrules(JD)("HeaderID") = HT Then
                        If DVrules(JD)("FromPage") = FrmPage Then RuleExists = True
                    End If
                End If
            Next
            If RuleExists Then
                tx = "There is already a rule for " & HN & " on this page."
                MsgBox(tx)
                Exit Sub
            End If
            NewRow = DSrules.Tables(0).NewRow
            NewRow("JobTypeID") = JT
            NewRow("HeaderID") = HT
            NewRow("FromPage") = FrmPage
            NewRow("InfoHeader") = HN
            NewRow("InfoValue") = ""
            NewRow("ToPage") = FrmPage + 1
            NewRow("Method") = "Equals"
            DSrules.Tables(0).Rows.Add(NewRow)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the new job type the highest existing id plus one, taken across all types because this
    ''' view is unfiltered. The 3 to 40 character limit is checked before RemoveFunnies, so the
    ''' stored name may end up shorter. New types default to a field task of 15 minutes.
    ''' </summary>
    Private Sub cmdAddJobType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddJobType.Click
        Dim NewRow As DataRow
        Dim JID As Integer = 0
        Dim JI As String
        Dim JN As String
        Try
            For JD = 0 To DVJobtypes.Count - 1
                If DVJobtypes(JD)("JobTypeID") > JID Then JID = DVJobtypes(JD)("JobTypeID")
            Next
            JID += 1
            JI = "New Job Type Name:"
            JN = InputBox(JI, "Job type", "")
            If JN = "" Then Exit Sub
            If Len(JN) < 3 Then
                MsgBox("Too short. Please enter a longer name for the job card type")
                Exit Sub
            End If
            If Len(JN) > 40 Then
                MsgBox("Too long. Please enter a shorter name for the job card type")
                Exit Sub
            End If
            JI = RemoveFunnies(JN)
            NewRow = DSJobtypes.Tables(0).NewRow
            NewRow("JobTypeID") = JID
            NewRow("JobType") = JI
            NewRow("IsFieldTask") = "True"
            NewRow("JobMinutes") = 15
            DSJobtypes.Tables(0).Rows.Add(NewRow)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the four tables in turn. Each is sent only if it has modified, added or deleted rows,
    ''' and AcceptChanges then clears those states so the next save does not resend them. If an
    ''' update throws, the tables after it are not sent, while those before it are already accepted.
    ''' The message reports each reply text, or "Nothing to save" if no table changed.
    ''' </summary>
    Private Sub cmdSaveJobTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveJobTypes.Click
        Dim AddCount As Integer
        Dim ModCount As Integer
        Dim DelCount As Integer
        Dim DV As DataView
        Dim tx As String
        Dim tz As String
        Dim FoundChanges As Boolean
        Try
            FoundChanges = False
            ' Each grid holds its current row in an open edit; ending it puts that row's changes in its DataSet.
            Me.BindingContext(DVTemplates).EndCurrentEdit()
            Me.BindingContext(DVOptions).EndCurrentEdit()
            Me.BindingContext(DVrules).EndCurrentEdit()
            ' Names are normalised before anything is sent, so duplicate or Jobs-column names do
            ' not reach the store.
            CheckInfoHeaders()

            ' Rows are counted by their row state, and deleted rows are counted only through the
            ' Deleted state.
            DV = New DataView(DSJobtypes.Tables(0), "", "", DataViewRowState.ModifiedCurrent)
            ModCount = DV.Count
            DV = New DataView(DSJobtypes.Tables(0), "", "", DataViewRowState.Added)
            AddCount = DV.Count

            DV = New DataView(DSJobtypes.Tables(0), "", "", DataViewRowState.Deleted)
            DelCount = DV.Count

            If (ModCount > 0) Or (AddCount > 0) Or (DelCount > 0) Then
                tz = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQLJT, DSJobtypes)
                tx = tz & " task names updated."
                MsgBox(tx)
                ' AcceptChanges runs whatever text UpdateData returned, as long as it did not
                ' throw.
                DSJobtypes.AcceptChanges()
                FoundChanges = True
            End If

            DV = New DataView(DSTemplates.Tables(0), "", "", DataViewRowState.ModifiedCurrent)
            ModCount = DV.Count
            DV = New DataView(DSTemplates.Tables(0), "", "", DataViewRowState.Added)
            AddCount = DV.Count
            DV = New DataView(DSTemplates.Tables(0), "", "", DataViewRowState.Deleted)
            DelCount = DV.Count

            If (ModCount > 0) Or (AddCount > 0) Or (DelCount > 0) Then
                tz = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQLTemplate, DSTemplates)
                tx = tz & " Field header lines updated."
                MsgBox(tx)
                DSTemplates.AcceptChanges()
                FoundChanges = True
            End If

            DV = New DataView(DSOptions.Tables(0), "", "", DataViewRowState.ModifiedCurrent)
            ModCount = DV.Count
            DV = New DataView(DSOptions.Tables(0), "", "", DataViewRowState.Added)
            AddCount = DV.Count
            DV = New DataView(DSOptions.Tables(0), "", "", DataViewRowState.Deleted)
            DelCount = DV.Count

            If (ModCount > 0) Or (AddCount > 0) Or (DelCount > 0) Then
                tz = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQLOptions, DSOptions)
                tx = tz & " Option lines updated."
                MsgBox(tx)
                DSOptions.AcceptChanges()
                FoundChanges = True
            End If

            DV = New DataView(DSrules.Tables(0), "", "", DataViewRowState.ModifiedCurrent)
            ModCount = DV.Count
            DV = New DataView(DSrules.Tables(0), "", "", DataViewRowState.Added)
            AddCount = DV.Count
            DV = New DataView(DSrules.Tables(0), "", "", DataViewRowState.Deleted)
            DelCount = DV.Count

            If (ModCount > 0) Or (AddCount > 0) Or (DelCount > 0) Then
                tz = gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, SQLRules, DSrules)
                tx = tz & " Page rules updated."
                MsgBox(tx)
                DSrules.AcceptChanges()
                FoundChanges = True
            End If
            If Not FoundChanges Then MsgBox("Nothing to save")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing on any data cell starts a copy drag carrying that cell's value as text.
    ''' </summary>
    Private Sub GridJT_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GridJT.CellMouseDown
        If e.RowIndex >= 0 Then
            If e.ColumnIndex >= 0 Then

                Dim JID As String

                JID = GridJT.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

                GridJT.DoDragDrop(JID, DragDropEffects.Copy)
            End If
        End If
    End Sub

    Private Sub cmdUp_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdDown_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the page-flow view for the selected job type as a child of frmMDI, restoring and
    ''' raising it before ShowJobType loads the type. It needs both a job type and a header to be
    ''' selected.
    ''' </summary>
    Private Sub cmdDiagram_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDiagram.Click
        Dim JTid As String

        If GridJT.CurrentRow Is Nothing Then Exit Sub
        If GridTemplate.CurrentRow Is Nothing Then
            MsgBox("Please enter Headers in the Job template first")
            Exit Sub
        End If
        JTid = GridJT.CurrentRow.Cells(0).Value
        frmJobFlow.MdiParent = frmMDI
        frmJobFlow.Show()
        frmJobFlow.WindowState = Windows.Forms.FormWindowState.Normal
        frmJobFlow.BringToFront()
        frmJobFlow.ShowJobType(JTid)
    End Sub

    ''' <summary>
    ''' Opens the letter template form as a child of frmMDI, restored and raised.
    ''' </summary>
    Private Sub CmdLetters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLetters.Click
        frmLetterTemplates.MdiParent = frmMDI
        frmLetterTemplates.Show()
        frmLetterTemplates.WindowState = Windows.Forms.FormWindowState.Normal
        frmLetterTemplates.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens the job persons form in the same way.
    ''' </summary>
    Private Sub cmdPersonResp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPersonResp.Click
        frmJobPersons.MdiParent = frmMDI
        frmJobPersons.Show()
        frmJobPersons.WindowState = Windows.Forms.FormWindowState.Normal
        frmJobPersons.BringToFront()
    End Sub
End Class
