Imports GarmeFen

Public Class Form1Tests

    ' The main window with one server in its list, as Form2 fills it
    Private Function mainWindow(ByVal country As String) As Form1
        Dim window As New Form1()
        window.cmbCountry.Items.Add(country)
        ' Type "ALL" marks a server the account may use, but Form1 itself only checks the " (X)"
        ' suffix of the item's text.
        window.listType.Add("ALL")
        window.listIP.Add("127.0.0.1")
        window.listUser.Add("user")
        window.listPass.Add("pass")
        window.Show()
        ' Setting SelectedIndex after Show raises cmbCountry_SelectedIndexChanged, which fills in
        ' the flag and latency that the first test reads.
        window.cmbCountry.SelectedIndex = 0
        Return window
    End Function

    <Fact>
    Public Sub ChoosingAServerShowsItsFlagAndLatency()
        Dim window As Form1 = mainWindow(" Tokyo, Japan")
        ' Images are compared by their top-left pixel, using the pixel function from ModuleTests.
        Assert.Equal(pixel(Global.GarmeFen.My.Resources.japan), pixel(window.picFlag.Image))
        Assert.Matches("^[0-9]+ms$", window.lblLatency.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub ConnectOnALockedServerOpensTheUpgradeWindowInsteadOfDialling()
        Dim window As Form1 = mainWindow(" Japan (X)")
        window.btnConnect.PerformClick()
        ' The text stays "Connect" because the " (X)" branch returns before rasdial is run.
        Assert.Equal("Connect", window.btnConnect.Text)
        Assert.True(Global.GarmeFen.My.MyProject.Forms.Form3.Visible)
        Global.GarmeFen.My.MyProject.Forms.Form3.Close()
        window.Close()
    End Sub

    <Fact>
    Public Sub ConnectDialsTheServerAndDisconnectHangsUp()
        Dim window As Form1 = mainWindow(" Japan")
        window.btnConnect.PerformClick()
        Assert.Equal("Disconnect", window.btnConnect.Text)
        window.btnConnect.PerformClick()
        Assert.Equal("Connect", window.btnConnect.Text)
        window.Close()
    End Sub

End Class
