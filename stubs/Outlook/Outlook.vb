' Stand-in for Outlook's interop library (Microsoft.Office.Interop.Outlook), which can't be had
' here. It holds only the members that FlowBackOffice calls. Nothing is sent: Send writes the
' message as a text file into an outbox folder, so a sent mail can be read.
' The outbox is the folder "outbox" under the folder named by the environment variable
' FLOW_OUTBOX when that is set, else under the current directory. It is created when missing.
Imports System.IO

Public Enum OlItemType
    olMailItem = 0
End Enum

Public Enum OlImportance
    olImportanceNormal = 1
End Enum

Public Class Application
    Public Function CreateItem(ByVal ItemType As OlItemType) As Object
        Return New MailItem
    End Function
End Class

Public Class MailItem
    Public [To] As String = ""
    Public Subject As String = ""
    Public Body As String = ""
    Public Importance As OlImportance = OlImportance.olImportanceNormal
    Public ReadOnly Attachments As New Attachments

    Private Shared ReadOnly Lock As New Object

    ''' <summary>
    ''' Outlook would show the message in a window; here there is nothing to show.
    ''' </summary>
    Public Sub Display(Optional ByVal Modal As Object = Nothing)
    End Sub

    Public Sub Send()
        Dim root As String = Environment.GetEnvironmentVariable("FLOW_OUTBOX")
        If String.IsNullOrEmpty(root) Then root = Directory.GetCurrentDirectory()
        Dim outbox As String = Path.Combine(root, "outbox")
        Directory.CreateDirectory(outbox)

        Dim text As New System.Text.StringBuilder
        text.AppendLine("To: " & [To])
        text.AppendLine("Subject: " & Subject)
        text.AppendLine("Importance: " & Importance.ToString())
        For Each a As String In Attachments.Paths
            text.AppendLine("Attachment: " & a)
        Next
        text.AppendLine()
        text.Append(Body)

        ' One file per message, named by the time it was sent, with a number added if taken.
        SyncLock Lock
            Dim name As String = "mail_" & DateTime.Now.ToString("yyyyMMdd_HHmmss_fff")
            Dim file As String = Path.Combine(outbox, name & ".txt")
            Dim n As Integer = 1
            While System.IO.File.Exists(file)
                n += 1
                file = Path.Combine(outbox, name & "_" & n.ToString() & ".txt")
            End While
            System.IO.File.WriteAllText(file, text.ToString())
        End SyncLock
    End Sub
End Class

Public Class Attachments
    Friend ReadOnly Paths As New List(Of String)

    ''' <summary>
    ''' Records the file's path; the file itself is not copied.
    ''' </summary>
    Public Sub Add(ByVal Source As Object)
        Paths.Add(CStr(Source))
    End Sub
End Class
