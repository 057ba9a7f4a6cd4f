Public Class Form1

    Public listType As New List(Of String)
    Public listIP As New List(Of String)
    Public listUser As New List(Of String)
    Public listPass As New List(Of String)

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        changeHead()

    End Sub

    Public Sub changeHead()

        lblHead.Text = accountType

    End Sub

End Class
