' Keeps a list of PictureBox markers, shows each one on the panel given to the constructor, and
' passes their mouse and drag events on to frmMap. Each box holds its data as a pipe-joined string
' in its Tag, and every handler passes that Tag rather than the box itself. CreateImageList has to
' run before AddNewPic for boxes to get an icon. Boxes are appended to the end of the list, and
' Remove takes them off from the end.
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms
Imports System.Collections.Generic


''' <summary>
''' CollectionBase supplies List and Count; only AddNewPic puts items into List, so each item is a
''' PictureBox.
''' </summary>
Public Class PicControl
    Inherits CollectionBase

    Private ReadOnly HostPanel As Panel

#Region "Add/Remove PictureBoxes"

    Private TheImageList As ImageList

    Public Sub CreateImageList()
        TheImageList = New ImageList()
        TheImageList.Images.Add(New Icon(SystemIcons.Error, 20, 20))
        TheImageList.Images.Add(New Icon(SystemIcons.Exclamation, 20, 20))
        TheImageList.Images.Add(New Icon(SystemIcons.Question, 20, 20))
    End Sub

    Public Function AddNewPic(ByVal PicName As String, ByVal GPSLat As Double, ByVal GPSlong As Double, ByVal ObjectType As Byte, ByVal ObjectID As String) As PictureBox
        Dim NewPicbox As New PictureBox
        List.Add(NewPicbox)
        HostPanel.Controls.Add(NewPicbox)

        ' For example, "Well", 1.5, 2.25, 2, "X7" gives "Well|1.5|2.25|2|X7"; Double.ToString
        ' follows the current culture, so the separator inside the numbers can vary.
        NewPicbox.Tag = PicName & "|" & GPSLat.ToString & "|" & GPSlong.ToString & "|" & ObjectType.ToString & "|" & ObjectID
        NewPicbox.Location = New Point(100, 100)
        NewPicbox.Size = New System.Drawing.Size(100, 40)
        NewPicbox.BackColor = Color.Transparent
        NewPicbox.AllowDrop = True
        NewPicbox.Cursor = Cursors.Hand

        ' A type of 0 makes a hidden box; any other value makes it visible.
        If ObjectType = 0 Then
            NewPicbox.Visible = False
        Else
            NewPicbox.Visible = True
        End If

        ' Types 1 to 3 take the icons at indexes 0 to 2, once CreateImageList has made them.
        If TheImageList IsNot Nothing AndAlso ObjectType >= 1 AndAlso ObjectType <= 3 Then
            ' For example, type 2 takes index 1, the exclamation icon.
            NewPicbox.Image = TheImageList.Images(ObjectType - 1)
        End If


        AddHandler NewPicbox.Click, AddressOf ClickHandler
        AddHandler NewPicbox.MouseHover, AddressOf MouseOverHandler
        AddHandler NewPicbox.MouseLeave, AddressOf MouseLeave
        AddHandler NewPicbox.MouseUp, AddressOf MouseUp
        AddHandler NewPicbox.MouseDown, AddressOf MouseDown
        AddHandler NewPicbox.DragEnter, AddressOf DragEnter
        AddHandler NewPicbox.DragDrop, AddressOf DragDrop

        Return NewPicbox
    End Function

    Public Sub New(ByVal host As Panel)
        MyBase.New()
        HostPanel = host
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As PictureBox
        Get
            ' Throws if Index is outside 0 to Count - 1.
            Return CType(List.Item(Index), PictureBox)
        End Get
    End Property

    Public Sub Remove()

        If Count > 0 Then
            ' Must read Item before RemoveAt, since Item looks the box up in the list. Only the
            ' last added box is removed, and disposed; an empty list does nothing.
            HostPanel.Controls.Remove(Item(Count - 1))
            Item(Count - 1).Dispose()
            List.RemoveAt(Count - 1)
        End If

    End Sub
#End Region

#Region "Behavior Handlers"

    Public Sub DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        frmMap.ObjectDragEnter(sender.tag, e)

    End Sub

    Public Sub DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        frmMap.ObjectDragDrop(sender.tag, e)
    End Sub

    Public Sub MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        frmMap.ObjectMouseDown(sender.tag, e)
    End Sub

    Public Sub MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        frmMap.ObjectMouseUp(sender.tag, e)
    End Sub

    Public Sub MouseOverHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' Hovering shows the box's whole Tag string, and leaving the box restores frmMap.StdMsg.
        frmMap.ShowMsg(sender.tag)
    End Sub

    Public Sub MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        frmMap.ShowMsg(frmMap.StdMsg)
    End Sub

    Public Sub ClickHandler(ByVal sender As Object, ByVal e As EventArgs)
        frmMap.ObjectClicked(sender.tag)
    End Sub

#End Region

End Class
