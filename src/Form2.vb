''' <summary>
''' Runs the startup sequence: it optionally verifies a stored key, then loads a server list into
''' Form1 and hands control to it. With no stored key the account is set to "FREE" and
''' BackgroundWorker1 downloads the list straight away. With a key, BackgroundWorker2 queries the
''' verify endpoint first, and its completion handler sets accountType before starting
''' BackgroundWorker1. This ordering matters because the list-parsing code reads accountType to
''' decide which entries get an "(X)" marker. Download or parse exceptions show a message and end
''' the process.
''' </summary>
Public Class Form2
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Verify license
        If My.Settings.AKey = "" Then
            ' Set before the worker starts, because its completion handler reads accountType.
            accountType = "FREE"
            BackgroundWorker1.RunWorkerAsync()
        Else
            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            Using webClient As New System.Net.WebClient
                ' Runs off the UI thread; the decrypted text reaches the completion handler
                ' through e.Result.
                Dim result As String = webClient.DownloadString(My.Settings.ProviderUrl)
                e.Result = decryptText(result)
            End Using
        Catch ex As Exception
            MsgBox("Following error have occurred during collecting server data:" & vbNewLine & "  - " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Application.Exit()
            End
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            ' A reply without any "[NEXT]" marker closes this form without showing Form1.
            If e.Result.ToString.Contains("[NEXT]") Then
                serversInfo = e.Result
                ' StringSplitOptions.None keeps empty pieces, and the loop below uses only indexes
                ' 1 to Length-2, skipping the pieces before the first and after the last marker.
                ' For example, "h[NEXT]A[NEXT]B[NEXT]t" splits into 4 pieces, and only A and B
                ' become entries.
                Dim listData() As String = e.Result.Split(New String() {"[NEXT]"}, StringSplitOptions.None)

                ' Delete all data
                Form1.listType.Clear()
                Form1.listIP.Clear()
                Form1.listUser.Clear()
                Form1.listPass.Clear()
                Form1.cmbCountry.Items.Clear()

                ' Add data to lists
                For i As Integer = 1 To listData.Length - 2
                    ' A record needs at least five "[MID]" fields; fewer raise an index exception,
                    ' which reaches the Catch and exits the application.
                    Dim listTmp() As String = listData(i).Split(New String() {"[MID]"}, StringSplitOptions.None)

                    ' "(X)" marks entries outside the account's allowance: FREE leaves only type
                    ' "ALL" unmarked, Business marks nothing, and any other type leaves "ALL" and
                    ' "Home" unmarked.
                    If accountType = "FREE" Then
                        If listTmp(1) = "ALL" Then
                            Form1.cmbCountry.Items.Add(" " & listTmp(0))
                        Else
                            Form1.cmbCountry.Items.Add(" " & listTmp(0) & " (X)")
                        End If
                    ElseIf accountType = "Business" Then
                        Form1.cmbCountry.Items.Add(" " & listTmp(0))
                    Else
                        If listTmp(1) = "ALL" Then
                            Form1.cmbCountry.Items.Add(" " & listTmp(0))
                        ElseIf listTmp(1) = "Home" Then
                            Form1.cmbCountry.Items.Add(" " & listTmp(0))
                        Else
                            Form1.cmbCountry.Items.Add(" " & listTmp(0) & " (X)")
                        End If
                    End If

                    ' Added in the same order as the combo items, so combo index k and index k of
                    ' all four lists describe the same record.
                    Form1.listType.Add(listTmp(1))
                    Form1.listIP.Add(listTmp(2))
                    Form1.listUser.Add(listTmp(3))
                    Form1.listPass.Add(listTmp(4))
                Next

                If accountType = "FREE" Then
                    Form4.Show()
                End If

                Form1.Show()
                Me.Close()
            Else
                MsgBox("Error: unable to read server data", MsgBoxStyle.Critical, Me.Text)
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox("Following error have occurred during reading server data:" & vbNewLine & "  - " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Application.Exit()
            End
        End Try
    End Sub

    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Try
            Dim webClient As New System.Net.WebClient
            Dim result As String = webClient.DownloadString(My.Settings.ProviderUrl & "/verify.php?k=" & My.Settings.AKey)
            e.Result = decryptText(result)
        Catch ex As Exception
            MsgBox("Following error have occurred during license verification:" & vbNewLine & "  - " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Application.Exit()
            End
        End Try
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Try
            ' Piece 1 is a status. "Expired" or "NOT" clears and saves the key, so the next launch
            ' takes the FREE path. Any other value is shown in lblLeft, and piece 2 becomes the
            ' account type.
            If e.Result.ToString.Contains("[MID]") Then
                Dim resultStr() As String = e.Result.Split(New String() {"[MID]"}, StringSplitOptions.None)
                If resultStr(1) = "Expired" Then
                    My.Settings.AKey = ""
                    My.Settings.Save()
                    accountType = "FREE"
                    MsgBox("Your key is expired, please order again to get premium license.", MsgBoxStyle.Critical, Me.Text)
                ElseIf resultStr(1) = "NOT" Then
                    My.Settings.AKey = ""
                    My.Settings.Save()
                    accountType = "FREE"
                    MsgBox("Your key is not active, please contact support for more details.", MsgBoxStyle.Critical, Me.Text)
                Else
                    Form1.lblLeft.Text = resultStr(1)
                    accountType = resultStr(2)
                    Form1.changeHead()
                End If

                ' Continue to servers
                BackgroundWorker1.RunWorkerAsync()
            Else
                ' An unreadable verify reply falls back to FREE rather than exiting. Every
                ' non-exception branch here ends by starting BackgroundWorker1.
                MsgBox("Error: unable to read license data", MsgBoxStyle.Critical, Me.Text)
                accountType = "FREE"
                BackgroundWorker1.RunWorkerAsync()
            End If
        Catch ex As Exception
            MsgBox("Following error have occurred during license verification:" & vbNewLine & "  - " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Application.Exit()
            End
        End Try
    End Sub
End Class
