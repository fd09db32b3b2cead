''' <summary>
''' Each added box is kept both in this list and on HostPanel. Remove takes boxes back in
''' last-added-first order.
''' </summary>
Public Class TextBoxArray
    Inherits CollectionBase

    Private ReadOnly HostPanel As Panel
    Public Function AddNewBox(ByVal LblTag As String, ByVal Xpos As Integer, ByVal Ypos As Integer) As TextBox
        Dim Newbox As New TextBox
        List.Add(Newbox)
        HostPanel.Controls.Add(Newbox)
        With Newbox
            .Tag = LblTag
            .Width = 200
            .Height = 44
            .Multiline = True
            .ScrollBars = ScrollBars.Both
            .Location = New Drawing.Point(Xpos, Ypos)
        End With
        Return Newbox
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Integer) As TextBox
        Get
            Item = CType(List.Item(Index), TextBox)
        End Get
    End Property
    Public Sub New(ByVal host As Panel)
        MyBase.New()
        HostPanel = host
    End Sub
    Public Sub Remove()
        If Count > 0 Then
            ' The last box is read before RemoveAt, so the panel and the list drop the same box.
            ' Swapping these two lines would take a different box off the panel. When there are no
            ' boxes, nothing happens.
            HostPanel.Controls.Remove(Item(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub
End Class
Public Class TextBoxList

    Inherits CollectionBase

    Private ReadOnly HostPanel As SplitterPanel
    Public Function AddNewBox(ByVal Xpos As Single, ByVal Ypos As Single, ByVal TagVal As String) As TextBox
        Dim Newbox As New TextBox
        List.Add(Newbox)
        HostPanel.Controls.Add(Newbox)
        With Newbox
            .Tag = TagVal
            ' CInt rounds to the nearest integer, with ties to even: 2.5 becomes 2 and 3.5 becomes
            ' 4.
            .Location = New Drawing.Point(CInt(Xpos), CInt(Ypos))
            .Size = New Drawing.Size(120, 23)
            .AllowDrop = True
            AddHandler .DragDrop, New DragEventHandler(AddressOf DropHandler)
            AddHandler .DragEnter, New DragEventHandler(AddressOf DragHandler)
        End With
        Return Newbox
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Integer) As TextBox
        Get
            Item = CType(List.Item(Index), TextBox)
        End Get
    End Property
    Public Sub New(ByVal host As SplitterPanel)
        MyBase.New()
        HostPanel = host
    End Sub
    Public Sub Remove()
        If Count > 0 Then
            ' Read before RemoveAt so the panel and the list drop the same box.
            HostPanel.Controls.Remove(Item(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub
    Public Sub DragHandler(ByVal sender As Object, ByVal e As DragEventArgs)

    End Sub
    Public Sub DropHandler(ByVal sender As Object, ByVal e As DragEventArgs)

    End Sub
End Class
''' <summary>
''' Each added choice list is kept both in this list and on HostPanel. Remove takes lists back in
''' last-added-first order.
''' </summary>
Public Class ChoiceListArray
    Inherits CollectionBase

    Private ReadOnly HostPanel As Panel
    Public Function AddNewCombo(ByVal LblTag As String, ByVal Xpos As Integer, ByVal Ypos As Integer) As ComboBox
        Dim NewCombo As New ComboBox
        List.Add(NewCombo)
        HostPanel.Controls.Add(NewCombo)
        With NewCombo
            .Tag = LblTag
            .Width = 200
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Location = New Drawing.Point(Xpos, Ypos)
        End With
        Return NewCombo
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Integer) As ComboBox
        Get
            Item = CType(List.Item(Index), ComboBox)
        End Get
    End Property
    Public Sub New(ByVal host As Panel)
        MyBase.New()
        HostPanel = host
    End Sub
    Public Sub Remove()
        If Count > 0 Then
            HostPanel.Controls.Remove(Item(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub
End Class
