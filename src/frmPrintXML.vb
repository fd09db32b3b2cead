' Renders letters for a list of job numbers by filling an XML layout template with each job's
' field values, either onto Panel1 for preview or onto printed pages. LoadLetter fetches the job
' row into JobDV and, when the job's type differs from the last one loaded, replaces TemplateDoc
' with that type's template. ShowLetter and PrintLetter then walk the template's elements and pass
' each element's text through ReplaceFieldParts, which reads from JobDV. JobList keeps a
' placeholder at index 0, so slider position n maps to list index n + 1. PrintDocuments starts one
' PrintDocument run, and its PrintPage handler draws one letter per even page, sharing
' JobListIndex, PageNo and PrintCount with it.
Imports System.Xml
Imports System.Drawing.Printing


Public Class frmPrintXML
    Public XMLtemplate As String
    ''' <summary>
    ''' Job numbers to process; index 0 holds a placeholder and real entries start at 1, which is
    ''' why every reader adds 1 to the slider value and checks against UBound.
    ''' </summary>
    Public JobList() As Integer
    ''' <summary>
    ''' When False, LoadLetter still refreshes JobDV but leaves TemplateDoc as it is.
    ''' </summary>
    Public MustLoadTemplate As Boolean
    Public TemplateDoc As XmlDocument
    ''' <summary>
    ''' Job type of the template now in TemplateDoc, so consecutive jobs of one type skip the
    ''' refetch. It is set only after a successful parse, so a failed load is retried on the next
    ''' call.
    ''' </summary>
    Dim LoadedJobTypeID As Integer
    ''' <summary>
    ''' Row of the current job; ReplaceFieldParts reads field values from here, so it must be loaded
    ''' before a letter is drawn.
    ''' </summary>
    Dim JobDV As DataView

    Private WithEvents pd As PrintDocument
    ''' <summary>
    ''' Counts pages within one print run; even numbers carry a letter and odd ones are left blank.
    ''' </summary>
    Dim PageNo As Integer = 0
    ''' <summary>
    ''' Next JobList index to print; PrintDocuments sets the start and pd_PrintPage advances it.
    ''' </summary>
    Dim JobListIndex As Integer = 0
    Dim PrintCount As Integer = 0
    ''' <summary>
    ''' Set by the two print buttons; limits a run to the letter under the slider.
    ''' </summary>
    Dim JustOne As Boolean = False


    Private Sub frmPrintXML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts with only the placeholder entry, so print and preview find nothing until a list
        ' is assigned.
        ReDim JobList(0)
        JobList(0) = 0
        LoadedJobTypeID = 0
        MustLoadTemplate = True
        XMLtemplate = ""
        TemplateDoc = New XmlDocument
        RadioButton3.Checked = True
        Me.Width = 650
        Me.Height = 1300
    End Sub

    Public Function LoadLetter(ByVal JobNo As Integer, ByVal Toscreen As Boolean) As Boolean
        Try
            Dim strSQL As String
            Dim TypeID As Integer
            Dim SettingsDS As DataSet

            JobDV = New DataView
            strSQL = "Select * From Jobs Where (JobNo = " & JobNo.ToString & ");"
            OpenRSreadOnly(JobDV, strSQL)

            If MustLoadTemplate = True Then
                ' Only the first row is used; if the job number has no row this throws, the catch
                ' reports it and the function returns False.
                TypeID = JobDV(0)("JobTypeID")
                If TypeID <> LoadedJobTypeID Then
                    SettingsDS = New DataSet
                    ' The old template is discarded before the new one parses, so a parse failure
                    ' leaves TemplateDoc empty rather than holding the previous type's layout.
                    TemplateDoc = New XmlDocument

                    strSQL = "SELECT Lettertemplate FROM JobTypes WHERE (JobTypeID=" & TypeID.ToString & ");"
                    SettingsDS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, strSQL)
                    If IsDBNull(SettingsDS.Tables(0).Rows(0).Item("Lettertemplate")) Then
                        XMLtemplate = ""
                    Else
                        XMLtemplate = SettingsDS.Tables(0).Rows(0).Item("Lettertemplate")
                    End If
                    ' Parse errors jump to the catch before LoadedJobTypeID is updated, so the
                    ' next call for this type tries again.
                    TemplateDoc.LoadXml(XMLtemplate)
                    LoadedJobTypeID = TypeID
                End If
            End If

            If Toscreen = True Then
                ShowLetter()
            End If
            ' Reached only when nothing above threw; on the catch path the function keeps its
            ' default result, False, which pd_PrintPage uses to skip the letter.
            LoadLetter = True

        Catch ex As Exception
            ' Shows the raw template text on the panel so the markup can be read next to the error
            ' message.
            ShowText(XMLtemplate)
            MsgBox(ex.Message)
        End Try
    End Function

#Region "Load XML for Scrren or Print"

    Private Sub ShowLetter()
        Try

            Dim GR As Graphics = Panel1.CreateGraphics
            ' Each call clears the panel to white first, so one letter replaces the previous one.
            GR.Clear(Color.White)

            ' Each child of the template's first node is one text item; the loop treats every
            ' child as an XmlElement carrying optional layout attributes.
            Dim Count As Integer = TemplateDoc.FirstChild.ChildNodes.Count

            Dim XPos As Integer = 10
            Dim yPos As Integer = 10
            Dim strWidth As Integer = 500
            Dim FontBold As Boolean = False
            Dim FontSize As String = 10

            Dim Element As XmlElement
            For Ctr As Integer = 0 To Count - 1
                Element = TemplateDoc.FirstChild.ChildNodes(Ctr)
                Dim strLine As String = ReplaceFieldParts(Element.InnerText)

                ' A missing xpos keeps the previous element's X, so consecutive lines stay in one
                ' column.
                If Element.Attributes("xpos") Is Nothing Then
                Else : XPos = Element.Attributes("xpos").Value
                End If
                ' Without ypos the element goes 12 pixels below the previous one: ypos="100"
                ' followed by two plain elements gives Y values 100, 112 and 124.
                If Element.Attributes("ypos") Is Nothing Then
                    yPos = yPos + 12
                Else : yPos = Element.Attributes("ypos").Value
                End If

                If Element.Attributes("strwidth") Is Nothing Then
                    strWidth = 1
                Else : strWidth = Element.Attributes("strwidth").Value
                End If

                ' Height 1000 leaves room for wrapped text running down the page.
                Dim rectf As New RectangleF(XPos, yPos, strWidth, 1000)

                ' The attribute text is converted to Boolean by Visual Basic, so it must read True
                ' or False or the conversion throws into the catch.
                If Element.Attributes("fontbold") Is Nothing Then
                    FontBold = False
                Else : FontBold = Element.Attributes("fontbold").Value
                End If

                ' Sizes are in pixels because the Font is built with GraphicsUnit.Pixel.
                If Element.Attributes("fontsize") Is Nothing Then
                    FontSize = 12
                Else : FontSize = Element.Attributes("fontsize").Value
                End If

                Dim printFont As Font
                If FontBold = True Then
                    printFont = New Font("Arial", FontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                Else
                    printFont = New Font("Arial", FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                End If

                ' A width of 1, the default when strwidth is absent, draws at a point with no
                ' wrapping; any larger width wraps the text inside the rectangle.
                If strWidth > 1 Then
                    GR.DrawString(strLine, printFont, Brushes.Black, rectf)
                Else : GR.DrawString(strLine, printFont, Brushes.Black, XPos, yPos)
                End If
                ' Each element gets its own Font, freed right after drawing.
                printFont.Dispose()
            Next
            GR.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same layout rules as ShowLetter, drawn on the page Graphics supplied by the print event;
    ''' returns True only when every element was drawn without an exception.
    ''' </summary>
    Private Function PrintLetter(ByVal ev As PrintPageEventArgs) As Boolean
        Dim retval As Boolean = False
        Try
            Dim Count As Integer = TemplateDoc.FirstChild.ChildNodes.Count
            Dim XPos As Integer = 10
            Dim yPos As Integer = 10
            Dim strWidth As Integer = 500
            Dim FontBold As Boolean = False
            Dim FontSize As String = 10

            Dim Element As XmlElement
            For Ctr As Integer = 0 To Count - 1
                Element = TemplateDoc.FirstChild.ChildNodes(Ctr)
                Dim strLine As String = ReplaceFieldParts(Element.InnerText)

                If Element.Attributes("xpos") Is Nothing Then
                Else : XPos = Element.Attributes("xpos").Value
                End If
                If Element.Attributes("ypos") Is Nothing Then
                    yPos = yPos + 12
                Else : yPos = Element.Attributes("ypos").Value
                End If

                If Element.Attributes("strwidth") Is Nothing Then
                    strWidth = 1
                Else : strWidth = Element.Attributes("strwidth").Value
                End If

                Dim rectf As New RectangleF(XPos, yPos, strWidth, 1000)

                If Element.Attributes("fontbold") Is Nothing Then
                    FontBold = False
                Else : FontBold = Element.Attributes("fontbold").Value
                End If

                If Element.Attributes("fontsize") Is Nothing Then
                    FontSize = 12
                Else : FontSize = Element.Attributes("fontsize").Value
                End If

                Dim printFont As Font
                If FontBold = True Then
                    printFont = New Font("Arial", FontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                Else
                    printFont = New Font("Arial", FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                End If

                If strWidth > 1 Then
                    ev.Graphics.DrawString(strLine, printFont, Brushes.Black, rectf)
                Else : ev.Graphics.DrawString(strLine, printFont, Brushes.Black, XPos, yPos)
                End If
                printFont.Dispose()
            Next

            retval = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return retval
    End Function

    Private Sub PrintDocuments()
        ' The slider value is 0-based while JobList entries start at 1.
        If JustOne = True Then
            JobListIndex = Slider.Value + 1
        Else
            JobListIndex = 1
        End If
        PrintCount = 0
        ' UBound 0 means only the placeholder entry exists.
        If UBound(JobList) < 1 Then
            MsgBox("There are no documents in the list to print.")
        Else
            ' pd_PrintPage sets the bar to JobListIndex, which can reach UBound, so the maximum
            ' sits one above it.
            ProgressBar1.Maximum = UBound(JobList) + 1
            ' Hidden so the slider can't be moved mid-run, since its ValueChanged handler would
            ' reload JobDV and TemplateDoc under the printing code.
            Slider.Visible = False
            Try
                Dim PrintDlg As New PrintDialog
                If (PrintDlg.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
                    Slider.Visible = True
                    Exit Sub
                End If

                Dim PrinterName As String = PrintDlg.PrinterSettings.PrinterName

                pd = New PrintDocument
                pd.PrinterSettings.PrinterName = PrinterName
                pd.DefaultPageSettings.Landscape = PrintDlg.PrinterSettings.DefaultPageSettings.Landscape
                ' PrintDocument margins are in hundredths of an inch.
                pd.DefaultPageSettings.Margins.Left = 20
                pd.DefaultPageSettings.Margins.Top = 2
                pd.DefaultPageSettings.Margins.Right = 20
                pd.DefaultPageSettings.Margins.Bottom = 40
                pd.DefaultPageSettings.PaperSource = PrintDlg.PrinterSettings.DefaultPageSettings.PaperSource

                If pd.PrinterSettings.IsValid Then
                    PageNo = 0
                    ' Print raises PrintPage once per page and returns when the run ends, so
                    ' PrintCount is final when the message below shows.
                    pd.Print()
                Else
                    MsgBox("Printer is invalid.")
                End If
                pd.Dispose()

                MsgBox(PrintCount.ToString & " invoices printed.")
            Catch ex As System.Exception
                MsgBox("An error occured while printing" & vbCrLf & ex.Message)
            End Try
            Slider.Visible = True
        End If
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, _
    ByVal ev As PrintPageEventArgs) Handles pd.PrintPage
        'true 0,2,4,n - print first page then second page.
        ProgressBar1.Value = JobListIndex

        ' Trace for jobs at indices 1 and 2: page 0 prints job 1 and moves to 2, page 1 draws
        ' nothing, page 2 prints job 2 and moves to 3, past UBound, so the run ends. Blank pages
        ' separate the letters, with none after the last.
        If (PageNo Mod 2) = 0 Then

            LblJobCardNo.Text = JobList(JobListIndex).ToString
            ' A letter whose job or template failed to load is not drawn with the previous one's.
            If LoadLetter(JobList(JobListIndex), False) AndAlso PrintLetter(ev) = True Then
                PrintCount = PrintCount + 1
            End If

            ' Advanced even when the letter failed, so one bad job doesn't stop the run.
            JobListIndex += 1
        End If
        lblCount.Text = JobListIndex.ToString
        ' Lets the labels and progress bar repaint while the print loop holds the UI thread.
        Application.DoEvents()
        PageNo += 1

        If JustOne Then
            ' A single-letter run stops after its one page, so no blank page follows.
            ev.HasMorePages = False
        Else
            If JobListIndex <= UBound(JobList) Then
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
            End If
        End If
    End Sub

#End Region

#Region "Preview"
    Private Sub cmdPrintOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintOne.Click
        JustOne = True
        PrintDocuments()
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click

        Dim Index As Integer = Slider.Value + 1
        ' Out-of-range positions, such as any position when only the placeholder exists, do
        ' nothing.
        If Index <= UBound(JobList) Then
            LoadLetter(JobList(Index), True)
        End If
    End Sub

    Private Sub Slider_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slider.ValueChanged
        Dim Index As Integer = Slider.Value + 1
        ' The count label shows the 1-based list position.
        lblCount.Text = Index.ToString
        If Index <= UBound(JobList) Then
            Dim JobNo As Integer = JobList(Index)
            LblJobCardNo.Text = JobNo.ToString
            LoadLetter(JobNo, True)
        End If
    End Sub


#End Region

#Region "Replace Fields"
    ''' <summary>
    ''' Example: in "Dear [Name]," the "[" is at 6 and the "]" at 11. Mid from 7 for 4 characters
    ''' gives "Name". Every "[Name]" is replaced, then the scan resumes after the value, at 6 + its length.
    ''' </summary>
    Public Function ReplaceFieldParts(ByRef InnerText As String) As String
        Dim pos As Integer
        Dim endpos As Integer
        Dim FieldVariable As String
        Dim FieldValue As String
        Dim retval As String

        Dim ImageFound As Boolean = False

        ' Substitution works on a copy; InnerText itself is not changed despite being passed
        ' ByRef.
        retval = InnerText

        Try
            pos = 1 : Do While pos > 0
                ' InStr is 1-based and returns 0 when nothing is found, which ends the loop.
                pos = InStr(pos, retval, "[", CompareMethod.Text)
                If pos > 0 Then
                    ' A "[" without a later "]" stops all further substitution in this text.
                    endpos = InStr(pos, retval, "]", CompareMethod.Text)
                    If endpos > pos Then
                        FieldVariable = Mid(retval, pos + 1, (endpos - pos) - 1)
                        ' Values come from the current JobDV row, so LoadLetter must have run for
                        ' this job first.
                        FieldValue = GetFormattedValue(JobDV, FieldVariable)
                        FieldVariable = "[" & FieldVariable & "]"
                        retval = retval.Replace(FieldVariable, FieldValue)
                        pos = pos + Len(FieldValue)
                    Else
                        pos = 0
                    End If
                End If
            Loop
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return retval
    End Function
#End Region

    ''' <summary>
    ''' Plain-text display in one fixed wrapping rectangle, used to show the template when
    ''' LoadLetter fails; any drawing error is ignored.
    ''' </summary>
    Private Sub ShowText(ByVal Msg As String)
        Try
            Dim GR As Graphics
            Dim printFont As New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)
            Dim rectf As New RectangleF(10, 10, 500, 1000)

            GR = Panel1.CreateGraphics
            GR.Clear(Color.White)
            GR.DrawString(Msg, printFont, Brushes.Black, rectf)
            GR.Dispose() : printFont.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdPrintAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintAll.Click
        ' Clears a JustOne flag left set by an earlier single print.
        JustOne = False
        PrintDocuments()
    End Sub
End Class
