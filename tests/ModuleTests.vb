Imports GarmeFen

Public Class ModuleTests

    <Fact>
    Public Sub GetFlagTakesTheFirstCountryNamedAndTheLogoForNone()
        Assert.Equal(pixel(Global.GarmeFen.My.Resources.japan), pixel(getFlag("Tokyo, JAPAN")))
        Assert.Equal(pixel(Global.GarmeFen.My.Resources.usa), pixel(getFlag("United States via Japan")))
        Assert.Equal(pixel(Global.GarmeFen.My.Resources.garmefen), pixel(getFlag("")))
    End Sub

    <Fact>
    Public Sub GetLatencyPingsTheHost()
        Assert.Matches("^[0-9]+ms$", getLatency("127.0.0.1"))
        ' No host answers at a documentation address: the failure must not read as a latency
        Assert.DoesNotMatch("ms$", getLatency("198.51.100.1"))
    End Sub

    <Fact>
    Public Sub DecryptRJ256ReadsWhatEncryptRJ256Wrote()
        Dim key As String = "0123456789abcdef0123456789ABCDEF"
        Dim iv As String = "ivivivivivivivivivivivivivivivIV"
        Dim text As String = "a[MID]ALL[MID]127.0.0.1[MID]user[MID]pass[NEXT]"
        Assert.Equal(text, DecryptRJ256(key, iv, EncryptRJ256(key, iv, text)).TrimEnd(ChrW(0)))
    End Sub

End Class

Module Pictures

    ' Each placeholder image is of one colour of its own
    Function pixel(image As System.Drawing.Image) As Integer
        Return CType(image, System.Drawing.Bitmap).GetPixel(0, 0).ToArgb()
    End Function

End Module
