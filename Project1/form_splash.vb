#Region " Imports"
Imports Microsoft.VisualBasic.Compatibility
Imports VDCLV2REG
#End Region

Partial Friend Class form_splash
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Backs DefInstance, the single shared form that other code reaches through
	''' form_splash.DefInstance.
	''' </summary>
	Private Shared m_vb6FormDefInstance As form_splash
	Private Shared m_InitializingDefInstance As Boolean
	
	' Code For the Registration
	
	Private DateInstallDate As Date
	
	Private FlagInstall As Boolean
	Private FlagIni1 As Boolean
	Private FlagIni2 As Boolean
	Private Flagreg As Boolean
	Private FlagValidReg As Boolean
	Private SerialArray() As String
	Private SerialNumber As String
	Private DateInstallStr As String
	
	Private RegisterClass As New clsMain
	
	Const Const_Ini1Name As String = "vdcl2.ini"
	Const Const_Ini2Name As String = "2lcdv.ini"
	Const Const_RegName As String = "VisualDCL2"
	
	' End Code for Registration
	
	Public Sub New()
		' A new form becomes the default instance only in two cases: DefInstance is building it,
		' or it is the startup form's type.
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	
	''' <summary>
	''' Windows Forms needs a single-threaded apartment for dialogs and the clipboard.
	''' </summary>
	<System.STAThread()> _
	Public Shared Sub Main()
		' This first instance becomes DefInstance through the entry-point test in New.
		System.Windows.Forms.Application.Run(New form_splash())
	End Sub
	
	Public Shared Property DefInstance() As form_splash
		Get
			' A disposed form is replaced by a fresh one, so callers never get a closed form back.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New form_splash()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As form_splash)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	''' <summary>
	''' End stops the process at once, without the usual form closing events.
	''' </summary>
	Private Sub btnExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExit.Click
		End
	End Sub

    Private Sub btnReg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReg.Click
        Register()
    End Sub

    Private Sub btnStart_Click()
        form_main.DefInstance.Show()
        Me.Hide()
    End Sub
	
    Private Sub btnTry_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTry.Click
        form_main.DefInstance.Show()
        Me.Hide()
    End Sub
    Private Sub form_splash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        RegisterClass.InitializeClass()
        checkReg()
    End Sub
	
	' The following set of functions relates to registration.
	' After the program is paid for, the serial number can be written and
	' it will be valid for all times.
	' if it is not paid for, one can register it for a period of 2 weeks.
	' in which case the serial number is blank or spoofed and there is a time
	' that is recorded.
    Public Sub checkReg()
        ' VerifySerial's result is compared with this True value.
        Dim TestBad As Boolean
        TestBad = True
        ' The registration information is hidden in several places
        ' in the registry
        ' There are two ini files, Vdcl2.ini and 2lcdv.ini
        ' In the stories directory
        ' the registry form the program Hkey_current_user\software\vb and vba program settings\VisualDCL2.
        ' If one of the items does not exist, everything is thrown into question
        ' and the program enters into a starter mode
        FlagIni1 = False
        FlagIni2 = False
        Flagreg = False
        FlagValidReg = False
        Dim Ini1Read As String
        Dim Ini2Read As String
        Dim RegRead As String
        ' The buffer holds 255 characters, so a stored value longer than 254 comes back cut short.
        Ini1Read = New String(Chr(0), 255)
        Ini2Read = New String(Chr(0), 255)
        Dim CurString As String
        Dim CurPath As String
        Dim TestLen As Integer
        Dim RetVal As String
        Dim RetVal2 As String
        Dim RetVal3 As String
        Dim RetVal4 As String
        CurPath = GetIniPath(Const_Ini1Name)
        RetVal = "register"
        RetVal2 = "serial"
        RetVal3 = "notexist"
        ' When the key or file is missing, the API copies the default "notexist". It returns the
        ' number of characters copied, not counting the terminating null.
        TestLen = GetPrivateProfileString(RetVal, RetVal2, RetVal3, Ini1Read, 255, CurPath)
        ' Trims the buffer to the returned length so the trailing null characters drop out of the
        ' comparison.
        Ini1Read = Microsoft.VisualBasic.Left(Ini1Read, TestLen)
        CurPath = GetIniPath(Const_Ini2Name)
        RetVal3 = "register"
        RetVal2 = "serial"
        RetVal = "notexist"
        ' GetIniPath gives the second file a bare name. The profile API looks for a bare name in
        ' the Windows directory, not beside the program.
        TestLen = GetPrivateProfileString(RetVal3, RetVal2, RetVal, Ini2Read, 255, CurPath)
        Ini2Read = Microsoft.VisualBasic.Left(Ini2Read, TestLen)
        RegRead = GetSetting(Const_RegName, "register", "serial", "notexist")
        ' All three stores must hold the same text. Any mismatch ends in Expired.
        If (Ini1Read <> Ini2Read) Or (Ini1Read <> RegRead) Then
            Expired()
        Else
            Select Case Ini1Read
                ' "notexist" in all three means no serial was ever stored, so the trial dates
                ' decide.
                Case "notexist"
                    CheckDate()
                Case Else
                    FlagValidReg = RegisterClass.VerifySerial(Ini1Read)
                    If FlagValidReg = TestBad Then
                        Registered()
                    Else
                        InvalidSerial()
                    End If
            End Select
        End If
    End Sub
	''' <summary>
	''' Reads the install date from both ini files and the registry, and the last-use date from both
	''' ini files. It then either starts a new trial, continues it, or expires it.
	''' </summary>
	Public Sub CheckDate()
		' Since the registry,. etc. pass, we now see if the
		' Date info is valid.
		' The dates store when the program was installed
		' consisting of day and the time starte to careck after,
		' And they also hold the dated of the last usage.
		' All of these things can be altered.
		' we hope that the majority of the clients will not alter
		' these things for ONE!!!  time will give you alot.
		' if the person behaves them selves.
		' all that these little timers do is keep track of the
		' time of installation and the last usage time.
		' The trial period is 2 weeks
		' times can be converted by adding a constant for 2 weeks.
		' or the time in Days can be multiplied by (365/26).
		' EXTREME CARE should be taken in recording dates and times
		' It is a race between
        ' VB6 data types
		' And
		' OLE Automation
		' with their differently defined ideas of dates
		' we would prefer storing the info as numbers or as a string
		' but either way, we will convert back in order to use
        ' OK
		'
		' Now this seems contradictory but, we first obtain the
		' dates as strings.  then we convert the strings to MS Dates
		' using a different STRING FORMAT.
		' we obtain the double value
		' then we convert the DOUBLE to oLE Automation DATES
		' do our business there.
		' then choose one direction i.e   do we convert the OA
		' To Double or the MS times into double?????
		' we choose the Current OA time to MS VB6 time then compare
		'
		' CALL ME CRAZY!!!!!
        Dim InstallDatereadIni1 As String
        Dim LastGoodRunDateReadIni1 As String
        Dim InstallDatereadIni2 As String
        Dim LastGoodRunDateReadIni2 As String
        InstallDatereadIni1 = New String(Chr(0), 255)
        LastGoodRunDateReadIni1 = New String(Chr(0), 255)
        InstallDatereadIni2 = New String(Chr(0), 255)
        LastGoodRunDateReadIni2 = New String(Chr(0), 255)
        Dim CurString As String
        Dim CurPath As String
        Dim TestLen As Integer
        Dim InstallDateReadReg As String
        Dim DateCurrentOA As Date
        Dim DateInstall As Date
        Dim DateLastUsed As Date
        '
        Dim RetVal As String
        Dim RetVal2 As String
        Dim RetVal3 As String
        Dim RetVal4 As String
        ' "new" is the default for a missing key. It lets a first run match across all three
        ' stores.
        InstallDateReadReg = GetSetting(Const_RegName, "settings", "install", "new")
        Dim LastUseDateRegRead As String
        LastUseDateRegRead = GetSetting(Const_RegName, "settings", "lastuse", "new")
        CurPath = GetIniPath(Const_Ini1Name)
        RetVal3 = "date"
        RetVal2 = "install"
        RetVal = "new"
        TestLen = GetPrivateProfileString(RetVal3, RetVal2, RetVal, InstallDatereadIni1, 255, CurPath)
        InstallDatereadIni1 = Microsoft.VisualBasic.Left(InstallDatereadIni1, TestLen)
        RetVal = "date"
        RetVal2 = "lastuse"
        RetVal3 = "new"
        TestLen = GetPrivateProfileString(RetVal, RetVal2, RetVal3, LastGoodRunDateReadIni1, 255, CurPath)
        LastGoodRunDateReadIni1 = Microsoft.VisualBasic.Left(LastGoodRunDateReadIni1, TestLen)
        CurPath = GetIniPath(Const_Ini2Name)
        RetVal = "date"
        RetVal2 = "install"
        RetVal3 = "new"
        TestLen = GetPrivateProfileString(RetVal, RetVal2, RetVal3, InstallDatereadIni2, 255, CurPath)
        InstallDatereadIni2 = Microsoft.VisualBasic.Left(InstallDatereadIni2, TestLen)
        RetVal = "date"
        RetVal2 = "lastuse"
        RetVal3 = "new"
        TestLen = GetPrivateProfileString(RetVal, RetVal2, RetVal3, LastGoodRunDateReadIni2, 255, CurPath)
        LastGoodRunDateReadIni2 = Microsoft.VisualBasic.Left(LastGoodRunDateReadIni2, TestLen)
        ' Only the install dates are compared across stores. The last-use date comes from the
        ' first ini file alone.
        If (InstallDatereadIni1 <> InstallDatereadIni2) Or (InstallDatereadIni1 <> InstallDateReadReg) Then
            Expired()
            Exit Sub
        End If
        Select Case InstallDatereadIni1
            Case "new"
                ' do we need to change registration and save this down or let it slide?????
                NewInstall()
            Case Else
                ' The stored text is written with VB6.Format and read back with CDate. Both follow
                ' the current regional settings, which must match on write and read.
                DateInstall = CDate(InstallDatereadIni1)
                DateLastUsed = CDate(LastGoodRunDateReadIni1)
                ' A last-use date earlier than the install date ends the trial.
                If DateLastUsed < DateInstall Then
                    Expired()
                Else
                    ' passed the usage test
                    ' let us check the install date
                    DateCurrentOA = Now
                    Select Case DateCurrentOA
                        ' OA dates count in days, so the trial lasts 15 days from install. For
                        ' example, an install at 40000.5 stays valid through 40015.5.
                        Case Is > Date.FromOADate(DateInstall.ToOADate + 15)
                            Expired()
                        Case Else
                            Dim CurDatestr As String
                            ' passed the time test
                            ' so a new usage date is about to be written
                            CurDatestr = VB6.Format(DateCurrentOA)
                            ' The last-use date is refreshed in all three stores so a later check
                            ' compares the same value. The return values of these writes are not
                            ' checked.
                            SaveSetting(Const_RegName, "settings", "lastuse", CurDatestr)
                            CurPath = GetIniPath(Const_Ini1Name)
                            RetVal = "date"
                            RetVal2 = "lastuse"
                            TestLen = WritePrivateProfileString(RetVal, RetVal2, CurDatestr, CurPath)
                            CurPath = GetIniPath(Const_Ini2Name)
                            RetVal = "date"
                            RetVal2 = "lastuse"
                            TestLen = WritePrivateProfileString(RetVal, RetVal2, CurDatestr, CurPath)
                            InTrial()
                    End Select
                End If
        End Select
	End Sub
	''' <summary>
	''' Leaves only Register and Exit available.
	''' </summary>
	Public Sub Expired()
		Dim retVal As Object
        retVal = MsgBox("Your Trial Version has expired.  Please Purchase and register your copy to receive your serial number.", MsgBoxStyle.OKOnly, "Trial Version Expired")
		btnReg.Enabled = True
		btnExit.Enabled = True
		btnTry.Enabled = False
	End Sub
	
	''' <summary>
	''' Stamps the current time as both install and last-use date in both ini files and the
	''' registry. A zero return from the write means it failed. The failure is reported, but the
	''' remaining writes still run.
	''' </summary>
	Public Sub NewInstall()
		Dim TestLen As Integer
		Dim CurPath As String
        Dim CurDate As Date
		Dim CurDateSTr As String
		CurDate = Now
        CurDateSTr = VB6.Format(CurDate)
		CurPath = GetIniPath(Const_Ini1Name)
		TestLen = WritePrivateProfileString("date", "install", CurDateSTr, CurPath)
		If TestLen = 0 Then
			Call iniError()
		End If
		TestLen = WritePrivateProfileString("date", "lastuse", CurDateSTr, CurPath)
		If TestLen = 0 Then
			Call iniError()
		End If
		
		CurPath = GetIniPath(Const_Ini2Name)
		
		TestLen = WritePrivateProfileString("date", "install", CurDateSTr, CurPath)
		If TestLen = 0 Then
			Call iniError()
		End If
		TestLen = WritePrivateProfileString("date", "lastuse", CurDateSTr, CurPath)
		If TestLen = 0 Then
			Call iniError()
		End If
		
		SaveSetting(Const_RegName, "settings", "lastuse", CurDateSTr)
		SaveSetting(Const_RegName, "settings", "install", CurDateSTr)
	End Sub
	
	
	''' <summary>
	''' Hides serial entry and relabels Try as Start.
	''' </summary>
	Public Sub Registered()
		displayReg.Text = "Registered"
		btnReg.Enabled = False
		btnExit.Enabled = True
		btnTry.Enabled = True
		textReg.Visible = False
		btnReg.Visible = False
		btnExit.Visible = True
		btnTry.Visible = True
		btnTry.Text = "Start"
	End Sub
	
	''' <summary>
	''' The serial is trimmed before checking. A valid one goes into all three stores, which
	''' checkReg requires to match on the next start.
	''' </summary>
	Public Sub Register()
		Dim CurSerialstr As String
		Dim CurPath As String
		Dim FlagSerial As Boolean
		Dim TestLen As Object
		Dim TestTrue As Boolean = True
		CurSerialstr = Trim(textReg.Text)
		FlagSerial = RegisterClass.VerifySerial(CurSerialstr)
		If FlagSerial = TestTrue Then
			CurPath = GetIniPath(Const_Ini1Name)
			TestLen = WritePrivateProfileString("register", "serial", CurSerialstr, CurPath)
			'you have a good number
			CurPath = GetIniPath(Const_Ini2Name)
			TestLen = WritePrivateProfileString("register", "serial", CurSerialstr, CurPath)
			' if you wish to put it in regsitry, put that code here.
			SaveSetting(Const_RegName, "register", "serial", CurSerialstr)
			Registered()
		Else
			InvalidSerial()
		End If
	End Sub
	
	Public Sub InvalidSerial()
        MsgBox("Your serial number is invalid.  Please Purchase and register your copy to receive your serial number." & "If you have received this serial number from CyraZo Please contact them for assistance.", MsgBoxStyle.OKOnly, "Serial Number Invalid")
		btnReg.Enabled = True
		btnExit.Enabled = True
		btnTry.Enabled = False
	End Sub
	
	
    Public Sub InTrial()
        btnReg.Enabled = True
        btnExit.Enabled = True
        btnTry.Enabled = True
    End Sub
	
    ''' <summary>
    ''' Only reports the failure. The caller carries on.
    ''' </summary>
    Public Sub iniError()
        MsgBox("There was an error writing to your settings, please uninstall and reinstall the program.", MsgBoxStyle.OKOnly, "Error Writing Settings")
    End Sub
	
    ''' <summary>
    ''' Only the first ini file gets the full path of the program's settings folder. Every other
    ''' name is returned unchanged.
    ''' </summary>
    Private Function GetIniPath(ByRef inIniName As String) As String
        If inIniName = Const_Ini1Name Then
            Dim curPath As String = VB6.GetPath
            curPath = curPath & "\settings\"
            Return curPath & inIniName
        Else
            Return inIniName
        End If
    End Function
End Class
