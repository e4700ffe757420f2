Imports VDCLV2REG

''' <summary>The trial and registration check that runs when the registration screen loads.</summary>
Public Class StartTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so Stores.FirstRun is called before every test
    ''' and each test starts from the same stores.
    ''' </summary>
    Public Sub New()
        Stores.FirstRun()
    End Sub

    ''' <summary>Writes the same install date into the three stores, as an earlier run did.</summary>
    Private Shared Sub Installed(ByVal daysAgo As Integer)
        ' The same text goes to both ini files and both registry values, so all three stores agree
        ' unless a test then changes one.
        Dim stamp As String = Compatibility.VB6.Support.Format(Now.AddDays(-daysAgo))
        For Each ini As String In {Stores.Ini1, Stores.Ini2}
            WritePrivateProfileString("date", "install", stamp, ini)
            WritePrivateProfileString("date", "lastuse", stamp, ini)
        Next
        SaveSetting("VisualDCL2", "settings", "install", stamp)
        SaveSetting("VisualDCL2", "settings", "lastuse", stamp)
    End Sub

    ''' <summary>Loads the registration screen; returns it with the captions of the messages it showed.</summary>
    Private Shared Function StartScreen(ByRef captions As List(Of String), Optional ByVal serial As String = Nothing) As form_splash
        ' Locals are used because a Visual Basic lambda cannot use ByRef parameters; captions is
        ' assigned only after Run returns.
        Dim splash As form_splash = Nothing
        Dim seen As List(Of String) = Nothing
        Ui.Run(Sub()
                   Using driver As New DialogDriver()
                       splash = New form_splash()
                       splash.Show()
                       Ui.Pump()
                       ' Without a serial the screen is only loaded; with one, the serial is typed
                       ' and Register is pressed as a user would.
                       If serial IsNot Nothing Then
                           splash.textReg.Text = serial
                           splash.btnReg.PerformClick()
                       End If
                       Ui.Pump()
                       ' Captions are read inside the Using block, before the driver is disposed.
                       seen = driver.Captions
                   End Using
               End Sub)
        captions = seen
        Return splash
    End Function

    <Fact>
    Public Sub FirstRunRecordsTheInstallDateEverywhereAndAllowsTry()
        Dim captions As List(Of String) = Nothing
        Dim splash As form_splash = StartScreen(captions)
        Assert.True(splash.btnTry.Enabled)
        Assert.Empty(captions)
        ' The "none" default tells an absent value apart from a stored date.
        Dim stored As String = GetSetting("VisualDCL2", "settings", "install", "none")
        Assert.NotEqual("none", stored)
        Assert.Contains("install=" & stored, File.ReadAllText(Stores.Ini1))
        Assert.Contains("install=" & stored, File.ReadAllText(Stores.Ini2))
        Ui.Run(Sub() splash.Close())
    End Sub

    <Fact>
    Public Sub WithinFifteenDaysTryStaysOpenAndTheLastUseIsRefreshed()
        ' Fourteen days ago is inside the fifteen-day trial, so no message appears and lastuse
        ' moves to today.
        Installed(14)
        Dim captions As List(Of String) = Nothing
        Dim splash As form_splash = StartScreen(captions)
        Assert.True(splash.btnTry.Enabled)
        Assert.Empty(captions)
        Assert.Equal(Now.Date, CDate(GetSetting("VisualDCL2", "settings", "lastuse")).Date)
        Ui.Run(Sub() splash.Close())
    End Sub

    <Fact>
    Public Sub PastFifteenDaysOnlyRegisterAndExitStay()
        ' Sixteen days is past the trial: one expiry message appears, Try is disabled, and
        ' Register and Exit stay enabled.
        Installed(16)
        Dim captions As List(Of String) = Nothing
        Dim splash As form_splash = StartScreen(captions)
        Assert.Equal({"Trial Version Expired"}, captions)
        Assert.False(splash.btnTry.Enabled)
        Assert.True(splash.btnReg.Enabled AndAlso splash.btnExit.Enabled)
        Ui.Run(Sub() splash.Close())
    End Sub

    <Fact>
    Public Sub StoresThatDisagreeEndTheTrial()
        Installed(1)
        ' Only the second ini file gets today's date while the other two stores say one day ago;
        ' this mismatch alone ends the trial.
        WritePrivateProfileString("date", "install", Compatibility.VB6.Support.Format(Now), Stores.Ini2)
        Dim captions As List(Of String) = Nothing
        Dim splash As form_splash = StartScreen(captions)
        Assert.Equal({"Trial Version Expired"}, captions)
        Assert.False(splash.btnTry.Enabled)
        Ui.Run(Sub() splash.Close())
    End Sub

    <Fact>
    Public Sub ARejectedSerialShowsTheInvalidSerialMessageAndStoresNothing()
        Dim captions As List(Of String) = Nothing
        ' A rejected serial shows one message and writes no serial to the registry or to the first
        ' ini file.
        Dim splash As form_splash = StartScreen(captions, "123456789012")
        Assert.Equal({"Serial Number Invalid"}, captions)
        Assert.False(splash.btnTry.Enabled)
        Assert.Equal("notexist", GetSetting("VisualDCL2", "register", "serial", "notexist"))
        Assert.DoesNotContain("serial", File.ReadAllText(Stores.Ini1))
        Ui.Run(Sub() splash.Close())
    End Sub

    <Fact>
    Public Sub AnAcceptedSerialIsStoredInAllThreePlacesAndPassesTheNextStart()
        Dim captions As List(Of String) = Nothing
        ' The stored values show that the spaces around the serial are stripped before storing;
        ' the Try button is relabelled Start.
        Dim splash As form_splash = StartScreen(captions, " 431531462207 ")
        Assert.Empty(captions)
        Assert.Equal("Start", splash.btnTry.Text)
        Assert.Contains("serial=431531462207", File.ReadAllText(Stores.Ini1))
        Assert.Contains("serial=431531462207", File.ReadAllText(Stores.Ini2))
        Assert.Equal("431531462207", GetSetting("VisualDCL2", "register", "serial"))
        Ui.Run(Sub() splash.Close())
        ' A second start with no serial typed must find the stored one and show Registered.
        splash = StartScreen(captions)
        Assert.Equal("Registered", splash.displayReg.Text)
        Assert.True(splash.btnTry.Enabled)
        Ui.Run(Sub() splash.Close())
    End Sub

    <Fact>
    Public Sub VerifySerialRejectsEmptyUnknownAndAListedNumberWithoutItsLeadingZero()
        Dim check As New clsMain()
        check.InitializeClass()
        ' An empty string and an unlisted number both fail; the last two cases show the digits are
        ' matched as whole text, so dropping the leading zero fails.
        Assert.False(check.VerifySerial(""))
        Assert.False(check.VerifySerial("123456789012"))
        Assert.False(check.VerifySerial("51743153146"))
        Assert.True(check.VerifySerial("051743153146"))
    End Sub
End Class
