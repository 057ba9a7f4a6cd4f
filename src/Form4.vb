Imports System.Diagnostics

''' <summary>
''' Offers a single action: opening the purchase page in the default browser, ignoring any failure
''' to launch it.
''' </summary>
Public Class Form4

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error Resume Next

        Process.Start("http://www.vpnvendor.example/buy.php")

    End Sub

End Class
