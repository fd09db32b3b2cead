' Builds fixed-size, centred, bordered labels on a panel and sends their mouse-down events to
' frmWorkDayCalender.DayBoxMouseDown. Labels are kept in the order they were added, both in the
' collection and on the panel, and Remove takes the newest off both.
Imports System.Windows.Forms

Public Class lblArray
    Inherits System.Collections.CollectionBase

    Private ReadOnly HostPanel As System.Windows.Forms.Panel
    Function AddNewLabel(ByVal LblText As String, ByVal Xpos As Integer, ByVal Ypos As Integer, ByVal LblWidth As Integer) As System.Windows.Forms.Label
        Dim lbl As New System.Windows.Forms.Label()
        List.Add(lbl)
        HostPanel.Controls.Add(lbl)
        lbl.Text = LblText
        lbl.Visible = True

        lbl.BackColor = System.Drawing.Color.White
        lbl.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        ' AutoSize is turned off so the given width and the fixed 20-pixel height are kept instead
        ' of fitting the text.
        lbl.AutoSize = False
        lbl.Width = LblWidth
        ' Widths above 30 get bold 10-unit text and the rest regular 8-unit text, e.g. width 40 is
        ' bold and width 30 is regular.
        If LblWidth > 30 Then
            lbl.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold, GraphicsUnit.World)
        Else
            lbl.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular, GraphicsUnit.World)
        End If
        lbl.Height = 20
        lbl.Location = New System.Drawing.Point(Xpos, Ypos)
        lbl.TextAlign = ContentAlignment.MiddleCenter
        AddHandler lbl.MouseDown, AddressOf Me.Mousedown

        Return lbl
    End Function
    Public Sub New(ByVal host As System.Windows.Forms.Panel)
        HostPanel = host
    End Sub
    Default Public ReadOnly Property Item(ByVal Index As Integer) As System.Windows.Forms.Label
        Get
            Return DirectCast((List(Index)), System.Windows.Forms.Label)
        End Get

    End Property

    ''' <summary>
    ''' Reads the last label before RemoveAt lowers Count; an empty list is left alone.
    ''' </summary>
    Sub Remove()
        If Count > 0 Then
            HostPanel.Controls.Remove(Me(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub
    Public Sub Mousedown(ByVal sender As Object, ByVal e As MouseEventArgs)
        frmWorkDayCalender.DayBoxMouseDown(sender, e)
    End Sub
End Class
