''' <summary>
''' Holds a stack of plain auto-sized labels on a splitter panel: AddNewLabel adds each label to
''' both the collection and the panel and keeps TagVal in Tag, and Remove takes the newest off both.
''' </summary>
Public Class LabelList
    Inherits System.Collections.CollectionBase

    Private ReadOnly HostPanel As System.Windows.Forms.SplitterPanel
    Function AddNewLabel(ByVal LblText As String, ByVal Xpos As Single, ByVal Ypos As Single, ByVal TagVal As String) As System.Windows.Forms.Label
        Dim lbl As New System.Windows.Forms.Label()
        List.Add(lbl)
        HostPanel.Controls.Add(lbl)
        lbl.Tag = TagVal
        lbl.Text = LblText

        ' Single positions are rounded to whole pixels, e.g. 3.5 becomes 4.
        lbl.Location = New System.Drawing.Point(Xpos, Ypos)
        lbl.AutoSize = True

        Return lbl
    End Function
    Public Sub New(ByVal host As System.Windows.Forms.SplitterPanel)
        HostPanel = host
    End Sub
    Default Public ReadOnly Property Item(ByVal Index As Integer) As System.Windows.Forms.Label
        Get
            Return DirectCast((List(Index)), System.Windows.Forms.Label)
        End Get

    End Property
    Sub Remove()
        ' Nothing happens when the list is empty.
        If Count > 0 Then
            HostPanel.Controls.Remove(Me(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub

End Class
