' Draws a printable job card for the job in JobNo, with fields from one query that joins Jobs to
' JobTypes. ShowJobCard lays out the title, then rows of labelled fields in two columns, then the
' free-form JobInfo entries. It advances a running Y position by the heights that WrapString
' returns, and finally has PaintJobcardFrame draw the header band and border. Panel1_Paint draws
' the card twice: first on screen, which sets MaxHeight, and then onto a bitmap of that height
' that becomes the panel's background. BackPicDone then stops the card from being rebuilt. A list
' box previews image files, and a toolbar button hands the card to frmHTMLview.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class frmShowJob
    ''' <summary>
    ''' Must be set before Panel1 first paints; below 1, Panel1_Paint and ShowJobCard draw nothing.
    ''' </summary>
    Public JobNo As Integer = 0
    Dim InvColW(0 To 8) As Integer
    Dim InvColL(0 To 8) As Integer
    Dim TopY As Integer = 0
    Dim BotY As Integer = 0
    Dim Xmax As Integer = 0
    Dim Ystep As Integer = 0
    Dim Font1 As New System.Drawing.Font("Verdana", 6, FontStyle.Regular)
    Dim Font2 As New System.Drawing.Font("Verdana", 8, FontStyle.Regular)
    Dim Font3 As New System.Drawing.Font("Arial Narrow", 8, FontStyle.Bold)
    Dim Font4 As New System.Drawing.Font("Verdana", 12, FontStyle.Bold)
    Dim Font5 As New System.Drawing.Font("Veranda", 16, FontStyle.Bold)
    Dim Gpen As New Pen(Color.FromName("Green"), 1)
    Dim Bpen As New Pen(Color.FromName("Black"), 1)
    Dim Rpen As New Pen(Color.FromName("Red"), 1)
    Dim OfficeLines(0 To 8) As String
    Dim CurrentOfficeNo As Integer = 0
    ''' <summary>
    ''' Starts at 900 but is replaced by ShowJobCard with the card's bottom plus 25, and
    ''' Panel1_Paint uses it as the bitmap height.
    ''' </summary>
    Dim MaxHeight As Integer = 900 ' page 1 height in pixels 
    Dim InvStartDate As Date = Date.Today
    Dim InvEndDate As Date = Date.Today
    Dim TheAccountNo As Integer = 0
    Dim Ldate As Integer = 0
    Dim TheInvDate As Date = Date.Today
    ''' <summary>
    ''' Filled once by Panel1_Paint and shown as Panel1's background; it is released in
    ''' frmShowJob_Disposed.
    ''' </summary>
    Dim BackPic As Bitmap     ' background picture for this form
    ''' <summary>
    ''' Set at the end of ShowJobCard, even after an error, so later paints reuse BackPic instead of
    ''' redrawing.
    ''' </summary>
    Dim BackPicDone As Boolean = False
    '---------------------------------------------------------------------------
    Private Sub ListPics()
        Dim FileName As String
        Dim Basefolder As String = ""
        ' Dir called with a path starts a listing, and each later Dir() returns the next name
        ' until it returns an empty string; any error leaves the list as far as it got.
        Try
            ListBox1.Items.Clear()
            PictureBox1.Image = Nothing
            FileName = Dir(Basefolder, FileAttribute.Normal)
            While FileName <> ""
                ListBox1.Items.Add(FileName)
                FileName = Dir()
            End While
        Catch ex As Exception
        End Try
    End Sub
    '---------------------------------------------------------------------------
    Private Sub ShowJobCard(ByVal gfx As Graphics)
        ' Without a job number there is nothing to query, so neither the card nor the frame is
        ' drawn and MaxHeight keeps its previous value.
        If JobNo < 1 Then Exit Sub
        Dim TextHeight As Short
        Dim TheText As String
        Dim SQL As String
        Dim DispBrush As Brush
        Dim Txthgt1 As Integer
        Dim Txthgt2 As Integer
        Dim JobInfoDV As DataView
        Dim MySize As SizeF
        Dim XpadL As Short
        Dim CurrentItemTitle As String
        Dim CurrentItemValue As String
        Dim LineDividers As String()
        Dim EqualsPosn As Integer
        Try
            Me.Text = "Job Card " + JobNo.ToString
            JobInfoDV = New DataView
            DispBrush = Brushes.Black
            SQL = "Select JobTypes.JobType, Jobs.* From Jobs INNER JOIN JobTypes ON Jobs.JobTypeID = JobTypes.JobTypeID Where JobNo = " + JobNo.ToString + ";"
            ' When the query fails, TextHeight keeps its default of 0, so MaxHeight becomes 25 and
            ' the frame is drawn with zero height.
            If OpenRSreadOnly(JobInfoDV, SQL) = True Then
                TheText = JobInfoDV(0).Item("JobType")
                MySize = gfx.MeasureString(TheText, Font4)
                TextHeight = 74
                ' Centres the title in the 550-pixel box that starts at x=20; a 150-pixel-wide
                ' title gives 20 + (550 - 150) / 2 = 220.
                XpadL = 20 + (550 - MySize.Width) / 2
                gfx.DrawString(TheText, Font4, DispBrush, XpadL, TextHeight)
                TextHeight = 110

                ' now text contained in boxes
                gfx.DrawString("Address:", Font3, DispBrush, 30, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("Address")) Then
                    ' A null field still takes 12 pixels of height, so the two columns stay
                    ' aligned.
                    Txthgt1 = 12
                Else
                    TheText = JobInfoDV(0).Item("Address")
                    If IsDBNull(JobInfoDV(0).Item("TelNo")) = False Then
                        If JobInfoDV(0).Item("TelNo") <> "" Then
                            TheText = TheText + " TelNo " + JobInfoDV(0).Item("TelNo")
                        End If
                    End If
                    If IsDBNull(JobInfoDV(0).Item("email")) = False Then
                        If JobInfoDV(0).Item("email") <> "" Then
                            TheText = TheText + " " + JobInfoDV(0).Item("email")
                        End If
                    End If
                    Txthgt1 = WrapString(gfx, TheText, Font2, 125, TextHeight, 170)
                End If
                gfx.DrawString("Status:", Font3, DispBrush, 300, TextHeight + 2)
                TheText = JobInfoDV(0).Item("JobStatus")
                Txthgt2 = WrapString(gfx, TheText, Font2, 400, TextHeight, 170)
                Dim nxth As Short
                ' The row advances by the taller column. For example, a 3-line address (3 × 13 + 2
                ' = 41) beside a 1-line status (15) moves the next row down 41 pixels.
                If Txthgt1 > Txthgt2 Then
                    nxth = TextHeight + Txthgt1
                Else
                    nxth = TextHeight + Txthgt2
                End If
                TextHeight = nxth

                gfx.DrawString("Client Name:", Font3, DispBrush, 30, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("ClientName")) Then
                    Txthgt1 = 12
                Else
                    TheText = JobInfoDV(0).Item("ClientName")
                    Txthgt1 = WrapString(gfx, TheText, Font2, 125, TextHeight, 170)
                End If
                gfx.DrawString("Location:", Font3, DispBrush, 300, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("Latitude")) Then
                    Txthgt2 = 12
                Else
                    ' If only Longitude is null, DBNull.ToString gives an empty string, so the
                    ' text ends in ", ".
                    TheText = JobInfoDV(0).Item("Latitude").ToString + ", " + JobInfoDV(0).Item("Longitude").ToString
                    Txthgt2 = WrapString(gfx, TheText, Font2, 400, TextHeight, 170)
                End If
                If Txthgt1 > Txthgt2 Then
                    nxth = TextHeight + Txthgt1
                Else
                    nxth = TextHeight + Txthgt2
                End If
                TextHeight = nxth

                gfx.DrawString("Request:", Font3, DispBrush, 30, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("Request")) Then
                    Txthgt1 = 12
                Else
                    TheText = JobInfoDV(0).Item("Request")
                    Txthgt1 = WrapString(gfx, TheText, Font2, 125, TextHeight, 170)
                End If
                gfx.DrawString("Mobile GPS:", Font3, DispBrush, 300, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("MobileGPS")) Then
                    Txthgt2 = 12
                Else
                    TheText = JobInfoDV(0).Item("MobileGPS")
                    Txthgt2 = WrapString(gfx, TheText, Font2, 400, TextHeight, 170)
                End If
                If Txthgt1 > Txthgt2 Then
                    nxth = TextHeight + Txthgt1
                Else
                    nxth = TextHeight + Txthgt2
                End If
                TextHeight = nxth

                gfx.DrawString("Requested By:", Font3, DispBrush, 30, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("RequestBy")) Then
                    Txthgt1 = 12
                Else
                    TheText = JobInfoDV(0).Item("RequestBy")
                    Txthgt1 = WrapString(gfx, TheText, Font2, 125, TextHeight, 170)
                End If
                gfx.DrawString("Date Requested:", Font3, DispBrush, 300, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("ReqDate")) Then
                    Txthgt2 = 12
                Else
                    Dim Mdate As Date = JobInfoDV(0).Item("ReqDate")
                    TheText = Mdate.ToShortDateString
                    Txthgt2 = WrapString(gfx, TheText, Font2, 400, TextHeight, 170)
                End If
                If Txthgt1 > Txthgt2 Then
                    nxth = TextHeight + Txthgt1
                Else
                    nxth = TextHeight + Txthgt2
                End If
                TextHeight = nxth

                gfx.DrawString("Issued By:", Font3, DispBrush, 30, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("IssuedBy")) Then
                    Txthgt1 = 12
                Else
                    TheText = JobInfoDV(0).Item("IssuedBy")
                    Txthgt1 = WrapString(gfx, TheText, Font2, 125, TextHeight, 170)
                End If
                gfx.DrawString("Date Issued:", Font3, DispBrush, 300, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("IssueDate")) Then
                    Txthgt2 = 12
                Else
                    Dim Mdate As Date = JobInfoDV(0).Item("IssueDate")
                    ' The issue, assigned, start and completion dates carry the time; the request
                    ' date shows the date only.
                    TheText = Mdate.ToShortDateString + " " + Mdate.ToShortTimeString
                    Txthgt2 = WrapString(gfx, TheText, Font2, 400, TextHeight, 170)
                End If
                If Txthgt1 > Txthgt2 Then
                    nxth = TextHeight + Txthgt1
                Else
                    nxth = TextHeight + Txthgt2
                End If
                TextHeight = nxth

                gfx.DrawString("Assigned To:", Font3, DispBrush, 30, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("AssignedTo")) Then
                    Txthgt1 = 12
                Else
                    TheText = JobInfoDV(0).Item("AssignedTo")
                    Txthgt1 = WrapString(gfx, TheText, Font2, 125, TextHeight, 170)
                End If
                gfx.DrawString("Date Assigned:", Font3, DispBrush, 300, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("AssignedDate")) Then
                    Txthgt2 = 12
                Else
                    Dim Mdate As Date = JobInfoDV(0).Item("AssignedDate")
                    TheText = Mdate.ToShortDateString + " " + Mdate.ToShortTimeString
                    Txthgt2 = WrapString(gfx, TheText, Font2, 400, TextHeight, 170)
                End If
                If Txthgt1 > Txthgt2 Then
                    nxth = TextHeight + Txthgt1
                Else
                    nxth = TextHeight + Txthgt2
                End If
                TextHeight = nxth

                gfx.DrawString("Done By:", Font3, DispBrush, 30, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("DoneBy")) Then
                    Txthgt1 = 12
                Else
                    TheText = JobInfoDV(0).Item("DoneBy")
                    Txthgt1 = WrapString(gfx, TheText, Font2, 125, TextHeight, 170)
                End If
                gfx.DrawString("Date Started:", Font3, DispBrush, 300, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("StartDate")) Then
                    Txthgt2 = 12
                Else
                    Dim Mdate As Date = JobInfoDV(0).Item("StartDate")
                    TheText = Mdate.ToShortDateString + " " + Mdate.ToShortTimeString
                    Txthgt2 = WrapString(gfx, TheText, Font2, 400, TextHeight, 170)
                End If
                If Txthgt1 > Txthgt2 Then
                    nxth = TextHeight + Txthgt1
                Else
                    nxth = TextHeight + Txthgt2
                End If
                TextHeight = nxth

                gfx.DrawString("Follow-up Job:", Font3, DispBrush, 30, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("NextJobNo")) Then
                    Txthgt1 = 12
                Else
                    TheText = JobInfoDV(0).Item("NextJobNo").ToString
                    Txthgt1 = WrapString(gfx, TheText, Font2, 125, TextHeight, 170)
                End If
                gfx.DrawString("Date Completed:", Font3, DispBrush, 300, TextHeight + 2)
                If IsDBNull(JobInfoDV(0).Item("CompleteDate")) Then
                    Txthgt2 = 12
                Else
                    Dim Mdate As Date = JobInfoDV(0).Item("CompleteDate")
                    TheText = Mdate.ToShortDateString + " " + Mdate.ToShortTimeString
                    Txthgt2 = WrapString(gfx, TheText, Font2, 400, TextHeight, 170)
                End If
                If Txthgt1 > Txthgt2 Then
                    nxth = TextHeight + Txthgt1
                Else
                    nxth = TextHeight + Txthgt2
                End If
                ' After the last field row comes a 10-pixel gap, then a divider across the whole
                ' box width (x 20 to 570), then another 15 pixels before the JobInfo items.
                TextHeight = nxth + 10
                gfx.DrawLine(Bpen, 20, TextHeight, 570, TextHeight)
                TextHeight = TextHeight + 15

                If IsDBNull(JobInfoDV(0).Item("JobInfo")) Then
                    TheText = ""
                Else
                    TheText = JobInfoDV(0).Item("JobInfo")
                End If
                If TheText <> "" Then
                    ' JobInfo holds "HeaderID=Value" entries separated by "|", and each value is
                    ' drawn under its header's name from the job type's JobTemplates (the ID where
                    ' none is found). The loop stops one short of the last piece, so only entries
                    ' followed by a "|" are drawn: "1=Red|2=2|" gives two items.
                    Dim Headers As New DataView
                    ' All templates are read once, and the RowFilter below narrows them to this
                    ' job type and header for each entry.
                    OpenRSreadOnly(Headers, "Select JobTypeID, HeaderID, InfoHeader From JobTemplates;")
                    LineDividers = Split(TheText, "|")
                    For x = 0 To UBound(LineDividers) - 1
                        EqualsPosn = InStr(1, LineDividers(x), "=", CompareMethod.Text)
                        ' An entry needs "=" after at least one character; entries without one are
                        ' skipped but still use up their index, so the column depends on the
                        ' entry's position in the string, not on how many entries were drawn.
                        If EqualsPosn > 1 Then
                            CurrentItemTitle = Mid(LineDividers(x), 1, EqualsPosn - 1)
                            ' Val turns the ID text into a number, so a non-numeric title filters
                            ' for HeaderID 0, and the raw text is kept when no template matches.
                            Headers.RowFilter = "(JobTypeID = " & JobInfoDV(0).Item("JobTypeID").ToString & ") AND (HeaderID = " & Val(CurrentItemTitle).ToString & ")"
                            If Headers.Count > 0 Then CurrentItemTitle = Headers(0)("InfoHeader")
                            CurrentItemValue = Mid(LineDividers(x), EqualsPosn + 1)
                            ' Even indexes go to the left column and odd ones to the right. The
                            ' row advances after a right-column item, or after the last entry.
                            If x Mod 2 = 0 Then ' first column
                                gfx.DrawString(CurrentItemTitle, Font3, DispBrush, 30, TextHeight + 2)
                                Txthgt1 = WrapString(gfx, CurrentItemValue, Font2, 125, TextHeight, 170)
                                ' Trace for "1=A|2=B|3=C|": the split gives four pieces and
                                ' indexes 0 to 2 are drawn. Index 0 goes left, index 1 goes right
                                ' and ends the row, and index 2 goes left and, as the last entry,
                                ' advances by its own height.
                                If x = UBound(LineDividers) - 1 Then TextHeight = TextHeight + Txthgt1

                            Else  ' go to second column
                                gfx.DrawString(CurrentItemTitle, Font3, DispBrush, 300, TextHeight + 2)
                                Txthgt2 = WrapString(gfx, CurrentItemValue, Font2, 400, TextHeight, 170)
                                ' Txthgt1 holds the most recent left-column height, which comes
                                ' from a fixed field row if no left entry was drawn before this
                                ' one.
                                If Txthgt1 > Txthgt2 Then
                                    nxth = TextHeight + Txthgt1
                                Else
                                    nxth = TextHeight + Txthgt2
                                End If
                                TextHeight = nxth
                            End If
                        End If
                    Next
                End If

            End If

            ' The border rectangle runs from y=20 with height TextHeight, so its bottom is at
            ' TextHeight + 20; adding 25 leaves 5 pixels below it. For example, TextHeight 400
            ' gives a border to y=420 and a bitmap 425 pixels high.
            MaxHeight = TextHeight + 25
            ' The frame is drawn after the content, so its lines lie over the text.
            Call PaintJobcardFrame(gfx, JobNo, TextHeight)
        Catch ex As Exception
            ' On an error the message is shown, and MaxHeight and the frame stay as they were
            ' before the failing step.
            MsgBox(ex.Message)
        End Try
        BackPicDone = True
    End Sub
    '---------------------------------------------------------------------------
    Private Sub PaintJobcardFrame(ByVal g As Graphics, ByVal JobNo As Integer, ByVal LowestY As Integer)
        Dim DispBrush As Brush = Brushes.Black
        ' The header band spans y 20 to 100: the logo cell runs to x=100, the company name and
        ' "JOB CARD" fill the middle up to x=490, and the right cell takes the group, job number
        ' and print date.
        g.DrawImage(frmMDI.ImageList1.Images(0), 20, 20, 80, 75)
        ' DrawRectangle takes a width and a height, so LowestY is the box height measured from
        ' y=20, not an absolute bottom.
        g.DrawRectangle(Bpen, 20, 20, 550, LowestY)              ' rectangle top border
        g.DrawLine(Bpen, 20, 100, 570, 100)      ' under tel nos
        g.DrawLine(Bpen, 100, 20, 100, 100)        ' verticle next to logo
        g.DrawLine(Bpen, 490, 20, 490, 100)        ' verticle right hand side
        Dim TheText As String
        TheText = "www.company.example"
        g.DrawString(TheText, Font1, DispBrush, 25, 87)
        TheText = GetWorkGroupDefault("Company")
        Dim MySize As SizeF = g.MeasureString(TheText, Font4)
        Dim TopYval As Short = 20
        ' Centred across the box the same way as the job-type title, using Font4's measured width.
        Dim XpadL As Short = 20 + (550 - MySize.Width) / 2
        g.DrawString(TheText, Font4, DispBrush, XpadL, TopYval)
        TheText = "JOB CARD"
        g.DrawString(TheText, Font5, DispBrush, 250, 48)
        ' At most 20 characters of the group name are shown in the right-hand cell.
        TheText = Mid(gGroupname, 1, 20)
        g.DrawString(TheText, Font3, DispBrush, 495, 25)
        TheText = "Job"
        g.DrawString(TheText, Font3, DispBrush, 495, 48)
        TheText = JobNo.ToString
        g.DrawString(TheText, Font3, DispBrush, 495, 58)

        TheText = "Printed on:"
        g.DrawString(TheText, Font2, DispBrush, 495, 77)
        ' Shows the day the card is drawn, not any date taken from the job.
        TheText = Date.Today.ToShortDateString
        g.DrawString(TheText, Font2, DispBrush, 495, 87)
    End Sub
    '---------------------------------------------------------------------------
    Private Function WrapString(ByRef g As Graphics, ByVal Rstr As String, ByVal TheFont As Font, ByVal LeftPos As Integer, ByVal TopPos As Integer, ByVal MaxWidth As Integer) As Integer
        Dim LineCount As Integer = 0
        Dim LineY As Integer
        ' This height measures the whole string, and it is used as the line spacing for every
        ' wrapped line.
        Dim mySize As SizeF = g.MeasureString(Rstr, TheFont)
        LineY = mySize.Height
        ' Text that fits is drawn as one line at a 2-pixel inset; otherwise it is split on spaces
        ' and filled word by word.
        If mySize.Width <= MaxWidth Then
            LineCount = 1
            g.DrawString(Rstr, TheFont, Brushes.Black, LeftPos + 2, TopPos + 2)
        Else
            Dim StringTest As String = ""
            Dim CanFit As String = ""
            Dim TestSize As SizeF
            Dim LineDividers As String()
            LineDividers = Split(Rstr, " ")
            For x = 0 To UBound(LineDividers)
                ' StringTest is the line so far plus the current word, while CanFit holds the
                ' words that already fitted before this one.
                StringTest = StringTest + LineDividers(x) + " "
                TestSize = g.MeasureString(StringTest, TheFont)
                If TestSize.Width >= MaxWidth Then
                    g.DrawString(CanFit, TheFont, Brushes.Black, LeftPos + 2, TopPos + LineCount * LineY + 2)
                    LineCount = LineCount + 1
                    StringTest = LineDividers(x) + " "
                    CanFit = LineDividers(x) + " "
                Else
                    CanFit = CanFit + LineDividers(x) + " "
                End If
            Next
            ' Draws the last partial line, which the loop never draws, and skips it when only
            ' blanks remain.
            If Trim(StringTest) <> "" Then
                g.DrawString(StringTest, TheFont, Brushes.Black, LeftPos + 2, TopPos + LineCount * LineY + 2)
                LineCount = LineCount + 1
            End If
        End If
        ' The result is the number of lines times the line height, plus 2. Callers add it to their
        ' Y position, so it sets where the next row starts.
        LineY = LineCount * mySize.Height + 2
        Return LineY
    End Function
    '---------------------------------------------------------------------------
    Private Function PadRight(ByRef g As Graphics, ByVal Rstr As String, ByVal TheFont As Font, ByVal LeftPos As Integer, ByVal TopPos As Integer, ByVal MaxWidth As Integer) As Integer
        Dim mySize As SizeF = g.MeasureString(Rstr, TheFont)
        ' Right-aligns the text so it ends at LeftPos + MaxWidth. For example, LeftPos 400,
        ' MaxWidth 170 and text 50 wide start at x=520, drawn 1 pixel left at 519.
        Dim XposMax As Integer = LeftPos + (MaxWidth - mySize.Width)
        g.DrawString(Rstr, TheFont, Brushes.Black, XposMax - 1, TopPos + 1)
        ' No wrapping happens here, so the text always uses a single line's height.
        Return mySize.Height + 2  ' is 1 line only high
    End Function
    '---------------------------------------------------------------------------
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' The card is built only once, and not before it has a job number (ShowJobCard draws
        ' nothing then, and a new background would repaint the panel again); after that Panel1
        ' shows the stored bitmap.
        If BackPicDone = True Or JobNo < 1 Then
            Exit Sub
        End If
        ' The on-screen pass must run first, because it sets MaxHeight, which sizes the bitmap on
        ' the next line.
        Call ShowJobCard(e.Graphics)
        ' display the background image - that's a 600 Pixel wide document which fits on an A4 page
        BackPic = New Bitmap(600, MaxHeight, Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(BackPic)
        Call ShowJobCard(g)     ' paint job card to background image
        g.Dispose()
        Panel1.BackgroundImage = BackPic  ' change background image after painting directly
        ' Places Label1 just below the card's bottom edge at its right side, using the freshly set
        ' MaxHeight.
        Label1.Left = 570
        Label1.Top = MaxHeight
        ' The image list is only filled after the card has been built, so it appears on the first
        ' real paint.
        Call ListPics()
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim FileName As String
        Try
            ' Clearing the selection empties the preview.
            If ListBox1.SelectedIndex >= 0 Then
                FileName = CStr(ListBox1.SelectedItem)
                ' Image.FromFile keeps the file open for as long as the image is alive, so the
                ' previous picture is disposed once replaced. If loading fails, the exception is
                ' swallowed and the previous picture stays.
                Dim OldImage As Image = PictureBox1.Image
                PictureBox1.Image = Image.FromFile(FileName)
                If OldImage IsNot Nothing Then OldImage.Dispose()
            Else
                PictureBox1.Image = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub ToolShowBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolShowBrowser.Click
        ' Uses the default frmHTMLview instance as a child of frmMDI and restores it, so it
        ' becomes visible even if it was minimised.
        frmHTMLview.MdiParent = frmMDI
        frmHTMLview.Show()
        frmHTMLview.WindowState = FormWindowState.Normal
        frmHTMLview.BringToFront()
        ' Passes the same job number shown on this form; the second argument is passed as False.
        frmHTMLview.LoadJobCard(JobNo, False)

    End Sub

    Private Sub frmShowJob_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' The fonts, pens and card bitmap belong to this form alone.
        Font1.Dispose() : Font2.Dispose() : Font3.Dispose() : Font4.Dispose() : Font5.Dispose()
        Gpen.Dispose() : Bpen.Dispose() : Rpen.Dispose()
        ' BackPic stays Nothing when the panel never painted with a valid job number.
        If BackPic IsNot Nothing Then BackPic.Dispose()
    End Sub

    Private Sub ToolPrevJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPrevJob.Click

    End Sub
End Class
