''' <summary>
''' Keeps a list of labels matching the labels it places on one host panel, and removes them from
''' both in last-added-first order.
''' </summary>
Public Class HeaderArray
    Inherits CollectionBase

    Private ReadOnly HostPanel As Windows.Forms.Panel
    Default Public ReadOnly Property Item(ByVal Index As Integer) As Windows.Forms.Label
        Get
            Return CType(List.Item(Index), Windows.Forms.Label)
        End Get
    End Property
    Public Function AddNewLabel(ByVal LblText As String, ByVal Xpos As Integer, ByVal Ypos As Integer) As Windows.Forms.Label
        Dim NewLbl As New Label
        List.Add(NewLbl)
        HostPanel.Controls.Add(NewLbl)
        NewLbl.Text = LblText
        NewLbl.Location = New Point(Xpos, Ypos)
        Return NewLbl
    End Function

    Public Sub Remove()
        ' On an empty collection, Remove does nothing.
        If Count > 0 Then
            ' Must run before RemoveAt, because Me(Count - 1) reads the list; afterwards it would
            ' take the next-to-last label off the panel.
            HostPanel.Controls.Remove(Me(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub
    Public Sub New(ByVal host As Panel)
        HostPanel = host
    End Sub
End Class
