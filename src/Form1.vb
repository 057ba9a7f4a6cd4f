''' <summary>
''' Lets the user pick a server from cmbCountry and dial or hang up the GarmeFen dial-up entry
''' through Windows' rasdial tool. The four public lists run in parallel with the combo box: the
''' item at index i has its type, address, user name and password at index i of each list, so
''' whatever fills them must add to all five together. Choosing an item shows its flag and latency.
''' Connect dials the item, or opens Form3 for an item whose text ends in " (X)". The button's text
''' is the only record of whether a connection is up, and it changes only when rasdial exits with 0.
''' </summary>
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

    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged

        ' Any error in the two lines below, such as index -1 or a list shorter than the items, is
        ' skipped and leaves the previous flag or latency showing.
        On Error Resume Next

        picFlag.Image = getFlag(cmbCountry.Text)
        lblLatency.Text = getLatency(listIP(cmbCountry.SelectedIndex))

    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        If btnConnect.Text = "Disconnect" Then
            If rasdial("GarmeFen /DISCONNECT") Then btnConnect.Text = "Connect"
            Exit Sub
        End If

        Dim i As Integer = cmbCountry.SelectedIndex
        If i < 0 Then Exit Sub

        ' Servers that are not in the account lead to the upgrade window
        If cmbCountry.Text.EndsWith(" (X)") Then
            Form3.Show()
            Exit Sub
        End If

        Dim phonebook As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GarmeFen.pbk")
        If rasdial("GarmeFen """ & listUser(i) & """ """ & listPass(i) & """ /PHONE:" & listIP(i) & " ""/PHONEBOOK:" & phonebook & """") Then
            btnConnect.Text = "Disconnect"
        End If

    End Sub

    Private Sub btnUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpgrade.Click

        Form3.Show()

    End Sub

    ' Runs Windows' dialer and waits for it; what it printed is shown when it fails
    Private Function rasdial(ByVal arguments As String) As Boolean

        Try
            Dim info As New ProcessStartInfo("rasdial", arguments)
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            info.CreateNoWindow = True

            Dim dialer As Process = Process.Start(info)
            ' The output is read to its end before waiting, so a full output pipe cannot block the
            ' dialer while this thread waits for it.
            Dim output As String = dialer.StandardOutput.ReadToEnd()
            dialer.WaitForExit()

            If dialer.ExitCode <> 0 Then
                MsgBox(output, MsgBoxStyle.Critical, Me.Text)
            End If
            Return dialer.ExitCode = 0
        Catch ex As Exception
            MsgBox("Following error have occurred during dialing:" & vbNewLine & "  - " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Return False
        End Try

    End Function

End Class
