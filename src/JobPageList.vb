' Keeps an ordered set of draggable, bordered labels on one panel and passes their mouse-down,
' drag-enter and drop events to frmJobFlow. AddNewLabel puts each new label into both the
' collection and the panel's controls, stores TagVal in Tag and wires its handlers. Remove takes
' off only the newest label, from both places, so the two stay in step like a stack.
Imports System.Windows.Forms

Public Class JobPageList
    Inherits System.Collections.CollectionBase

    Private ReadOnly HostPanel As System.Windows.Forms.Panel
    Function AddNewLabel(ByVal LblText As String, ByVal Xpos As Single, ByVal Ypos As Single, ByVal TagVal As String) As System.Windows.Forms.Label
        Dim lbl As New System.Windows.Forms.Label()
        List.Add(lbl)
        HostPanel.Controls.Add(lbl)
        lbl.Tag = TagVal
        lbl.Text = LblText

        ' Point takes whole numbers, so Single positions are rounded, e.g. 10.5 becomes 10 and
        ' 11.5 becomes 12.
        lbl.Location = New System.Drawing.Point(Xpos, Ypos)
        lbl.AutoSize = True

        lbl.BackColor = System.Drawing.Color.White
        lbl.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        lbl.Font = New System.Drawing.Font("Veranda", 10, System.Drawing.FontStyle.Regular)

        ' Without AllowDrop the label would not raise the DragEnter and DragDrop events wired
        ' below.
        lbl.AllowDrop = True
        lbl.Cursor = Windows.Forms.Cursors.Hand

        AddHandler lbl.MouseDown, AddressOf Me.Mousedown
        AddHandler lbl.DragDrop, AddressOf Me.DropHandler
        AddHandler lbl.DragEnter, AddressOf Me.DragHandler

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
    ''' Reads the last label through the indexer before RemoveAt lowers Count; an empty list is left
    ''' alone.
    ''' </summary>
    Sub Remove()
        If Count > 0 Then
            HostPanel.Controls.Remove(Me(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub
    ''' <summary>
    ''' The event is forwarded unchanged, so sender is the label that raised it.
    ''' </summary>
    Public Sub DragHandler(ByVal sender As Object, ByVal e As DragEventArgs)
        frmJobFlow.PageBoxDragEnter(sender, e)
    End Sub
    Public Sub DropHandler(ByVal sender As Object, ByVal e As DragEventArgs)
        frmJobFlow.PageBoxDragDrop(sender, e)
    End Sub
    Public Sub Mousedown(ByVal sender As Object, ByVal e As MouseEventArgs)
        frmJobFlow.PageBoxMouseDown(sender, e)
    End Sub

End Class
