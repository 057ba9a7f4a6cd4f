Imports System.Reflection
Imports System.Threading
Imports GarmeFen
Imports Program = GarmeFen.My.MyProject
Imports Settings = GarmeFen.My.MySettings

' The splash and activation windows against the provider's stand-in, run in this process
Public Class StandInTests
    Implements IDisposable

    ''' <summary>
    ''' Both settings point here: ProviderUrl is set per test in start, and VendorUrl is set once in
    ''' the shared constructor.
    ''' </summary>
    Private Const url As String = "http://127.0.0.1:47811/desktop"
    Private messages As New List(Of String)

    ''' <summary>
    ''' Runs once before any test. The listener starts on this thread, so the port is open before
    ''' any test requests it. The thread is a background thread, so the process can end while serve
    ''' is still looping.
    ''' </summary>
    Shared Sub New()
        Dim listener As Net.HttpListener = Provider.Server.listen("47811")
        Dim server As New Thread(Sub() Provider.Server.serve(listener))
        server.IsBackground = True
        server.Start()
        Settings.Default("VendorUrl") = url
    End Sub

    <Fact>
    Public Sub TheSplashFillsTheMainWindowWithTheServersOfAFreeAccount()
        Dim main As Form1 = start(url, "")
        Assert.True(main.Visible)
        Assert.True(Program.Forms.Form4.Visible)
        ' There are six servers, with the locked one last. The loop checks that each item ending
        ' in " (X)" has a type other than ALL, and the reverse.
        Assert.Equal(6, main.cmbCountry.Items.Count)
        Assert.Equal(" United States", main.cmbCountry.Items(0))
        Assert.Equal(" Iceland (X)", main.cmbCountry.Items(5))
        For i As Integer = 0 To 5
            Assert.Equal(main.listType(i) <> "ALL", main.cmbCountry.Items(i).ToString().EndsWith(" (X)"))
        Next
        Assert.Equal("127.0.0.7", main.listIP(5))
        Assert.Equal("business-pass", main.listPass(5))
    End Sub

    <Fact>
    Public Sub ASavedKeyIsRefusedAtStartAndTheFreeListLoads()
        Dim main As Form1 = start(url, "ANY-KEY")
        ' The verify answer "0[MID]NOT[MID]" leads to exactly this one message, and the saved key
        ' is cleared.
        Assert.Equal({"Your key is not active, please contact support for more details."}, messages)
        Assert.Equal("", Settings.Default.AKey)
        Assert.Equal("FREE", accountType)
        Assert.Equal(6, main.cmbCountry.Items.Count)
    End Sub

    <Fact>
    Public Sub AnAnswerWithoutServersIsReported()
        ' This path returns the verify answer in place of the server list, so no server data is
        ' found, and Form1 stays hidden and empty.
        Dim main As Form1 = start(url & "/verify.php?k=", "")
        Assert.Equal({"Error: unable to read server data"}, messages)
        Assert.False(main.Visible)
        Assert.Empty(main.cmbCountry.Items)
    End Sub

    <Fact>
    Public Sub TheActivationWindowWantsAKeyAndTheVendorRefusesIt()
        ' The first click, with an empty box, gives "Please enter key!". The second sends ANY-KEY,
        ' and the empty answer from key.php counts as refused.
        Settings.Default.AKey = ""
        Dim upgrade As Form3 = Program.Forms.Form3
        Dim timer As Windows.Forms.Timer = dismissMessages()
        upgrade.Show()
        upgrade.Button1.PerformClick()
        upgrade.TextBox1.Text = "ANY-KEY"
        upgrade.Button1.PerformClick()
        ' The test treats Button1 becoming enabled again as the sign that the vendor's answer has
        ' been handled.
        pumpUntil(Function() upgrade.Button1.Enabled)
        timer.Dispose()
        Assert.Equal({"Please enter key!", "Invalid Activation Key Entered!"}, messages)
        Assert.Equal("", Settings.Default.AKey)
    End Sub

    ' Shows the splash window as the program starts it and waits until it has closed
    Private Function start(ByVal providerUrl As String, ByVal key As String) As Form1
        ' Settings.Default is shared by every test, so both values are set again before each
        ' splash opens.
        Settings.Default("ProviderUrl") = providerUrl
        Settings.Default.AKey = key
        Dim timer As Windows.Forms.Timer = dismissMessages()
        Dim splash As Form2 = Program.Forms.Form2
        splash.Show()
        pumpUntil(Function() splash.IsDisposed)
        timer.Dispose()
        Return Program.Forms.Form1
    End Function

    ' Brings the windows' background work back to this thread, as the program's message loop does,
    ' and closes each message box as it opens, keeping its text
    Private Function dismissMessages() As Windows.Forms.Timer
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim timer As New Windows.Forms.Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms
                                       ' MessageBoxForm and its private field msgbox_text are
                                       ' names from the Windows Forms implementation the tests run
                                       ' on. Where that implementation differs, no text is kept
                                       ' and no box is closed.
                                       If box.GetType().Name = "MessageBoxForm" Then
                                           messages.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                           ' Exit For closes only one box per 50 ms tick, and it
                                           ' leaves the loop before the closed form can change
                                           ' OpenForms.
                                           box.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    Private Sub pumpUntil(ByVal done As Func(Of Boolean))
        ' The 30-second limit ends the wait even if done never becomes true, so the asserts that
        ' follow report the failure instead of hanging.
        Dim deadline As Date = Now.AddSeconds(30)
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms is copied first because closing a form removes it from the collection being
        ' looped over.
        For Each window As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            window.Close()
        Next
    End Sub

End Class
