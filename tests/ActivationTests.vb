Imports Microsoft.Win32
Imports ABQTest

Public Class ActivationTests
    Private Const SUBKEY As String = "Software\SOFTNESS\ABQ-Test-UnitTests"
    Private Const KEY As String = "HKEY_CURRENT_USER\" & SUBKEY
    Private ReadOnly m_oPair As New clsActivationcodeSerialPair

    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree(SUBKEY, False)
        m_oPair.RegistryKey = KEY
        m_oPair.Version = frmAKeyMain.I_VERSIONINFO
        m_oPair.ProductID = frmAKeyMain.S_PRODUCTKEY
    End Sub

    <Fact>
    Public Sub FirstStartSerialIsStoredAndLoadedBack()
        Dim sSerial As String = m_oPair.Create()
        Assert.Matches("^\d\w{3}-\w{4}-\w{4}-\w{4}-\w{4}$", sSerial)
        ' The adapters come from this machine: a real MAC, not the empty one.
        Assert.NotEqual("000000000000", sSerial.Replace("-", "").Substring(1, 12))
        Dim sLoaded As String = m_oPair.Load(KEY)
        ' A later start reads it back; without an e-mail its e-mail part is zero.
        Assert.Equal(sSerial.Replace("-", "").Remove(13, 4), sLoaded.Replace("-", "").Remove(13, 4))
        Assert.Equal("0000", sLoaded.Replace("-", "").Substring(13, 4))
    End Sub

    <Fact>
    Public Sub WrongActivationCodesAreRefused()
        m_oPair.Create()
        Assert.False(m_oPair.Fits("12345"))
        Assert.False(m_oPair.Fits("1ABC-DEFG-HIJK-LMNO-PQRS"))
        ' The product fits (AB crypted with 1), the computer does not.
        Assert.False(m_oPair.Fits("1BC0-0000-0000-0000-0001"))
        Assert.False(m_oPair.IsActivated())
        Assert.Null(Registry.GetValue(KEY, "Activationkey", Nothing))
    End Sub

    <Fact>
    Public Sub SerialIsCompleteOnceAnEMailIsSet()
        m_oPair.Create()
        m_oPair.Load(KEY)
        Assert.False(m_oPair.SerialIsComplete())
        m_oPair.EMail = "jane.doe@example.org"
        Assert.True(m_oPair.SerialIsComplete())
        ' A later start reads the e-mail's length and initials into the serial.
        Assert.Equal("18JE", m_oPair.Load(KEY).Replace("-", "").Substring(13, 4))
    End Sub

    <Fact>
    Public Sub KeyListScanTakesNoLineThatDoesNotFit()
        m_oPair.Create()
        Dim sList As String = Path.GetTempFileName()
        File.WriteAllLines(sList, {"", "12345", "1ABC-DEFG-HIJK-LMNO-PQRS", "1BC0-0000-0000-0000-0001", "1BC00000000000000001"})
        Using frm As New frmAKeyMain
            Dim sKey As String = GetType(frmAKeyMain).GetMethod("KeyListScan", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {sList})
            Assert.Equal("", sKey)
        End Using
        Assert.False(m_oPair.IsActivated())
        Assert.Null(Registry.GetValue(KEY, "Activationkey", Nothing))
    End Sub

    <Fact>
    Public Sub TrialExpiresNinetyDaysAfterTheFirstStart()
        m_oPair.Create()
        Assert.False(m_oPair.TrialPeriodExpired())
        Registry.SetValue(KEY, "DT", Today.AddDays(-91).ToString)
        ' A later start reads the first start's date; a new serial (a new e-mail) keeps it.
        m_oPair.Load(KEY)
        Assert.True(m_oPair.TrialPeriodExpired())
        m_oPair.Create()
        Assert.True(m_oPair.TrialPeriodExpired())
    End Sub
End Class
