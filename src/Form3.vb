Imports System.Diagnostics
Imports System.Net

''' <summary>
''' Lets the user type an activation key, checks it with the vendor server on a background worker,
''' and on a decrypted reply starting with "NO" stores the key and starts a second worker that
''' verifies the stored key. The verification reply updates the main form's remaining-time label,
''' the shared accountType, the header and the country list built by changeCombo. Calls run in a
''' fixed chain: Button1_Click, BackgroundWorker1, its completion handler, BackgroundWorker2, then
''' its completion handler. State passes between them through My.Settings.AKey and the module-level
''' accountType and serversInfo fields.
''' </summary>
Public Class Form3

    ''' <summary>
    ''' Opens the purchase page in the default browser; On Error Resume Next makes a failed launch
    ''' do nothing.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        On Error Resume Next

        Process.Start("http://www.vpnvendor.example/buy.php")

    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next

        LinkLabel1.LinkBehavior = LinkBehavior.HoverUnderline

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error Resume Next

        ' A key made only of spaces is rejected before any network call, but the untrimmed text is
        ' what gets sent.
        If TextBox1.Text.Trim = "" Then
            MsgBox("Please enter key!", vbCritical, Me.Text)
            Exit Sub
        End If

        ' Inputs stay disabled and the busy indicator shown until RunWorkerCompleted restores
        ' them, so a second RunWorkerAsync cannot start while the worker is busy, which
        ' BackgroundWorker would reject with an exception.
        TextBox1.Enabled = False
        Button1.Enabled = False
        picProcess.Visible = True
        lblProcessing.Visible = True

        BackgroundWorker1.RunWorkerAsync(TextBox1.Text)

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Try

            Dim WClient As New WebClient()
            ' The typed key is appended to the query string as it is, with no URL encoding.
            Dim key As String = WClient.DownloadString(My.Settings.VendorUrl & "/key.php?k=" & e.Argument)

            ' An empty reply leaves e.Result as Nothing, which the completion handler reports as
            ' an invalid key.
            If key <> "" Then

                e.Result = (decryptText(key))

            End If

        Catch ex As Exception

            MsgBox("Following error have occurred during collecting server data:" & vbNewLine & "  - " & ex.Message, vbCritical, Me.Text)
            ' "Cool" is a marker that tells RunWorkerCompleted to stop quietly, since the error
            ' was already shown.
            e.Result = "Cool"

        End Try

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        TextBox1.Enabled = True
        Button1.Enabled = True
        picProcess.Visible = False
        lblProcessing.Visible = False

        ' Worked cases: when e.Result is Nothing, Substring throws and the catch shows "Invalid
        ' Activation Key Entered!". A one-character reply throws the same way. A reply such as
        ' "YES..." passes without any message.
        Dim result As String = e.Result

        If result = "Cool" Then

            Exit Sub

        End If

        Try

            If result.Substring(0, 2) = "NO" Then

                ' The key is saved before BackgroundWorker2 starts because that worker reads it
                ' from My.Settings.AKey, not from the text box.
                My.Settings.AKey = TextBox1.Text
                My.Settings.Save()
                BackgroundWorker2.RunWorkerAsync()

            End If

        Catch ex As Exception

            MsgBox("Invalid Activation Key Entered!", vbCritical, Me.Text)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the country combo and four parallel lists from serversInfo, so that combo item i
    ''' and list entry i describe the same server; all five are cleared together to keep that
    ''' alignment.
    ''' </summary>
    Private Sub changeCombo()

        On Error Resume Next

        Dim datas() As String = serversInfo.Split(New String() {"[NEXT]"}, StringSplitOptions.None)

        Form1.listType.Clear()
        Form1.listIP.Clear()
        Form1.listUser.Clear()
        Form1.listPass.Clear()

        Form1.cmbCountry.Items.Clear()

        ' Segments are split on "[NEXT]", and the first and last are skipped. For example,
        ' "h[NEXT]A[MID]ALL[MID]ip[MID]u[MID]p[NEXT]" gives three segments, and only index 1 is
        ' read.
        For i As Integer = 1 To datas.Length - 2

            Dim data As String = datas(i)

            ' Fields within a segment are country name, server type, address, user and password,
            ' in that order.
            Dim temp() As String = data.Split(New String() {"[MID]"}, StringSplitOptions.None)

            ' FREE accounts see only "ALL" servers unmarked; Business sees every server unmarked.
            ' Any other account type also sees "Home" servers unmarked. Marked servers get " (X)".
            If accountType = "FREE" Then

                If temp(1) = "ALL" Then

                    Form1.cmbCountry.Items.Add(" " & temp(0))

                Else

                    Form1.cmbCountry.Items.Add(" " & temp(0) & " (X)")

                End If

            ElseIf accountType = "Business" Then

                Form1.cmbCountry.Items.Add(" " & temp(0))

            Else

                If temp(1) = "ALL" Then

                    Form1.cmbCountry.Items.Add(" " & temp(0))

                ElseIf temp(1) = "Home" Then

                    Form1.cmbCountry.Items.Add(" " & temp(0))

                Else

                    Form1.cmbCountry.Items.Add(" " & temp(0) & " (X)")

                End If

            End If

            ' Each list is appended whatever label was chosen, so list indexes match combo
            ' indexes.
            Form1.listType.Add(temp(1))
            Form1.listIP.Add(temp(2))
            Form1.listUser.Add(temp(3))
            Form1.listPass.Add(temp(4))

        Next

    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        Try

            Dim WClient As New WebClient()
            ' This reads the key that BackgroundWorker1's completion handler just saved.
            Dim key As String = WClient.DownloadString(My.Settings.VendorUrl & "/verify.php?k=" & My.Settings.AKey)
            e.Result = (decryptText(key))

        Catch ex As Exception

            MsgBox("Following error have occurred during license verification:" & vbNewLine & "  - " & ex.Message, vbCritical, Me.Text)
            Me.Close()

        End Try

    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted

        Dim licenseInfo() As String

        Try

            If e.Result.ToString.Contains("[MID]") Then

                ' Field 1 is either a status ("Expired", "NOT") or the text shown in lblLeft;
                ' field 2 becomes accountType.
                licenseInfo = e.Result.Split(New String() {"[MID]"}, StringSplitOptions.None)

                If licenseInfo(1) = "Expired" Then

                    ' Both failure statuses clear the stored key and drop to FREE but leave this
                    ' form open for another try.
                    My.Settings.AKey = ""
                    My.Settings.Save()
                    accountType = "FREE"
                    MsgBox("Your key is expired, please order again to get premium license.", vbCritical, Me.Text)
                    Exit Sub

                ElseIf licenseInfo(1) = "NOT" Then

                    My.Settings.AKey = ""
                    My.Settings.Save()
                    accountType = "FREE"
                    MsgBox("Your key is not active, please contact support for more details.", vbCritical, Me.Text)
                    Exit Sub

                End If

                Form1.lblLeft.Text = licenseInfo(1)
                ' accountType must be set before changeCombo, because the combo labels depend on
                ' it. With an empty combo, SelectedIndex = 0 throws, and the catch exits the
                ' application.
                accountType = licenseInfo(2)
                Form1.changeHead()
                changeCombo()
                Form1.cmbCountry.SelectedIndex = 0


                MsgBox("New Activation Key Applied Successfully!", vbInformation, Me.Text)
                Me.Close()

            Else

                MsgBox("Error: unable to read license data", vbCritical, Me.Text)
                Me.Close()

            End If

        Catch ex As Exception

            MsgBox("Following error have occurred during license verification:" & vbNewLine & "  - " & ex.Message, vbCritical, Me.Text)
            Application.Exit()

        End Try

    End Sub

End Class
