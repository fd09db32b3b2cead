''' <summary>
''' Shows web content in an embedded browser, either a job page fetched from the configured web site
''' by URL or an HTML fragment that LoadHTMLbody wraps into a full page. DocumentCompleted copies
''' the final address into URLbox and sets DocDone. If a caller sets DocumentLoading and
''' MustPrintAndClose before loading, the page is printed on the first completion, because
''' DocumentLoading is cleared afterwards.
''' </summary>
Public Class frmHTMLview
    Public DocDone As Boolean
    Public MustPrintAndClose As Boolean
    Public DocumentLoading As Boolean

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        WebBrowser1.GoBack()
    End Sub

    Private Sub ToolForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolForward.Click
        WebBrowser1.GoForward()
    End Sub

    Private Sub ToolPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPrint.Click
        WebBrowser1.ShowPrintDialog()
    End Sub

    Private Sub URLbox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles URLbox.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' New Uri throws on relative or malformed text, so the error is shown instead of
                ' navigating.
                WebBrowser1.Navigate(New Uri(URLbox.Text))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmHTMLview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Height = frmMDI.Height - 130
    End Sub
    Public Sub LoadJobCard(ByVal JobNo As Integer, ByVal IsActive As Boolean)
        Dim surl As String

        If IsActive Then
            ' The group name is escaped so characters such as & or spaces stay inside one query
            ' value, for example "A&B" becomes "A%26B". JobNo is an integer and needs no escaping.
            surl = My.Settings.WebSite & "/Jobcard.aspx?workgroup=" & Uri.EscapeDataString(gGroupname) & "&JobNo=" & JobNo.ToString
        Else

            surl = My.Settings.WebSite & "/ViewJob.aspx?workgroup=" & Uri.EscapeDataString(gGroupname) & "&JobNo=" & JobNo.ToString
        End If

        Me.WebBrowser1.Navigate(surl)
    End Sub
    Public Sub LoadHTMLbody(ByRef HTMLbody As String, ByVal Title As String)
        Dim results As String = ""
        Dim TextLine As String

        TextLine = "<html><head>"
        results += TextLine & vbCrLf
        ' These base elements resolve relative links against the file scheme and open links in a
        ' new window.
        TextLine = "<base href=""file://"" /><base target=""_blank"" />"

        results += TextLine & vbCrLf
        TextLine = "<title>" & Title & "</title>"

        results += TextLine & vbCrLf
        TextLine = "</head>"

        results += TextLine & vbCrLf
        TextLine = "<body>"

        results += TextLine & vbCrLf

        ' HTMLbody is inserted without any changes between the body tags.
        results += HTMLbody
        TextLine = "</body></html>"

        results += TextLine & vbCrLf

        Me.WebBrowser1.DocumentText = results
    End Sub


    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' A page loaded through DocumentText reports its address here instead of a web URL.
        Me.URLbox.Text = WebBrowser1.Url.ToString
        DocDone = True
        If DocumentLoading And MustPrintAndClose Then
            WebBrowser1.Print()
        End If
        DocumentLoading = False
    End Sub

    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.StatusTextChanged
        ToolStripStatusLabel1.Text = WebBrowser1.StatusText
        If DocumentLoading = False Then
            If MustPrintAndClose Then
            End If
        End If

    End Sub
End Class
