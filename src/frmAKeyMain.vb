Imports Microsoft.Win32
Imports System.IO

''' <summary>
''' Licensing gate shown at launch: it counts starts in the registry, creates or reloads the serial
''' through m_oASPair, and then either opens frmStart or waits for an activation code that is typed
''' in or found in the downloaded key list.
''' </summary>
Public Class frmAKeyMain

    Public Const S_PRODUCTNAME As String = "ABQ-Test"
    Public Const S_KEYLIST As String = "ABQ-Test.rar"
    Private DBGMoeglicherAC As String

    Public Const S_DOWNLOADURL As String = "http://downloads.example/abq"
    Public Const S_DOWNLOADSERVER As String = "downloads.example"


    ''' <summary>
    ''' Joined with S_PRODUCTNAME in frmMain_Load, so the trailing backslash makes the product name
    ''' a subkey under HKEY_CURRENT_USER.
    ''' </summary>
    Public Const S_REGISTRYKEY As String = "HKEY_CURRENT_USER\Software\SOFTNESS\" 'changed to cu
    Public Const S_PRODUCTKEY As String = "AB"
    Public Const I_VERSIONINFO As Integer = 1
    ''' <summary>
    ''' Read once when the form is created and shown in lblVersion.
    ''' </summary>
    Private m_sVERSIONINFO As Object = Application.ProductVersion

    ''' <summary>
    ''' Carries out the key-list download, and its IsBusy state is polled by FormClosing and by the
    ''' timer.
    ''' </summary>
    Private m_oACT As New clsActivationCodeTable
    Private m_oASPair As New clsActivationcodeSerialPair
    ''' <summary>
    ''' Set before Download is called, so WebConnectionStatus starts the download at most once; the
    ''' timer uses it to tell waiting for a connection from waiting for the download.
    ''' </summary>
    Private m_bDownloadStarted As Boolean

    ''' <summary>
    ''' While m_oACT is busy, the close is cancelled and the form is only hidden, so a running
    ''' download is not cut off.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_oACT.IsBusy Then
            e.Cancel = True
            MessageBox.Show("Updating... This process will shutdown later.")
            Me.Hide()
            Application.DoEvents() 'allows the ACT to close its processes
        End If
    End Sub

    ''' <summary>
    ''' A missing value reads as 0, so the first launch returns 1, which frmMain_Load treats as
    ''' first run; for example, a stored 4 is written back and returned as 5.
    ''' </summary>
    Private Function Startcounter(ByVal sRegistryKey As String) As Integer
        Startcounter = CInt(Registry.GetValue(sRegistryKey, "Starts", 0))
        Startcounter += 1
        Registry.SetValue(sRegistryKey, "Starts", Startcounter)
        lblStarts.Text = "Starts: " & Startcounter
    End Function

    ''' <summary>
    ''' Checks the server with a 1000 ms limit and updates lblOnline. On the first successful check
    ''' it downloads the key list into the file KeyListScan later reads.
    ''' </summary>
    Private Function WebConnectionStatus() As Boolean
        If FGHelpers.IsConnected(S_DOWNLOADSERVER, 1000) = True Then
            lblOnline.Text = "Online"
            If Not m_bDownloadStarted Then
                m_bDownloadStarted = True
                m_oACT.Download("http://downloads.example/abq/acs.rar", S_KEYLIST)
            End If
        Else
            lblOnline.Text = "Offline"
        End If
    End Function

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sReg As Object 'regularmode
        ' The working directory becomes the program folder, so the relative S_KEYLIST path
        ' resolves beside the executable.
        ChDrive(Application.StartupPath)
        ChDir(Application.StartupPath)

        Me.Opacity = 0.9R
        Dim sREGISTRY As String = S_REGISTRYKEY & S_PRODUCTNAME
        ' The pair object receives its registry key, version and product ID here, before Create or
        ' Load is called below.
        m_oASPair.RegistryKey = sREGISTRY
        m_oASPair.Version = I_VERSIONINFO
        m_oASPair.ProductID = S_PRODUCTKEY


        Me.lblProduct.Text = S_PRODUCTNAME
        ' For example, with a form width of 400 and a logo ending at 120, the label's Left becomes
        ' 140.
        Me.lblProduct.Left = ((Me.Width - (Me.PicLogo.Left + Me.PicLogo.Width)) / 2)
        Me.lblVersion.Text = CStr(m_sVERSIONINFO)
        Me.lblVersion.Left = Me.lblProduct.Left
        Me.lblWebsite.Text = "Visite ABQ-Test Website"

        WebConnectionStatus()
        sReg = Startcounter(sREGISTRY)

        ' On the first run a new serial is created. Otherwise the stored one is loaded, and if
        ' Load returns the pattern the code treats as an error, a new serial replaces it.
        If sReg = 1 Then
            Me.lblSerial.Text = m_oASPair.Create
        Else
            Me.lblSerial.Text = m_oASPair.Load(sREGISTRY)
            If Me.lblSerial.Text = "0000-0000-0000-0000-0000" Then 'error
                MessageBox.Show("There's something wrong with your registry, please re-enter your e-mail-adress in the order form and click on 'BUY'")
                Me.lblSerial.Text = m_oASPair.Create
            End If
        End If
        ' An activated pair goes straight to the main form. Otherwise lblStart offers the trial
        ' or, once it has expired, is disabled so that only activation remains.
        If m_oASPair.IsActivated Then
            StartMainApplication()
            Me.txtActivationcode.Text = m_oASPair.GetActivationKey
        Else
            If m_oASPair.TrialPeriodExpired Then
                Me.lblStart.Text = "Your trialperiod has expired. Please activate"
                Me.lblStart.Enabled = False
            Else
                Me.lblStart.Text = "Run ABQ-Test unactivated"
            End If
        End If
        doDialog()
    End Sub

    ''' <summary>
    ''' Stops frmStart from opening twice, since Load, doDialog, the timer and lblStart can all
    ''' reach StartMainApplication.
    ''' </summary>
    Private m_bMainStarted As Boolean
    Private Sub StartMainApplication()
        If m_bMainStarted Then Exit Sub
        m_bMainStarted = True
        ' The gate stays hidden while frmStart runs modally, then closes itself when frmStart
        ' returns.
        Me.Hide()
        Dim dlg As New frmStart
        dlg.ShowDialog()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refreshes the labels from the pair object on load, on each timer tick and on each edit of
    ''' the code, so a pair that becomes activated opens the main application. The code box appears
    ''' only once SerialIsComplete is true.
    ''' </summary>
    Private Sub doDialog()
        If m_oASPair.IsActivated() Then
            Me.lblActivated.Text = "Activated"
            Me.lblStart.Text = "Run ABQ-Test"
            StartMainApplication()
        Else
            Me.lblActivated.Text = "UnActivated"
            Me.lblStart.Text = "Run ABQ-Test unactivated"
            If m_oASPair.SerialIsComplete Then
                Me.txtActivationcode.Visible = True
                Me.lblActivationKey.Visible = True
            End If
        End If
    End Sub

#Region "Buttons"
    Private Sub lblExit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblExit.LinkClicked
        ' The End that follows ends the process even if FormClosing cancelled this close.
        Me.Close()
        End
    End Sub

    Private Sub picPaypal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPaypal.Click
        startBuy()
    End Sub

    Private Sub lblOrder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOrder.LinkClicked
        startBuy()
    End Sub

    Private Sub startBuy()
        Dim dlg As New frmAKeyBuy
        ' lblExit is hidden while the buy dialog is open and restored when it returns.
        Me.lblExit.Visible = False
        dlg.ShowDialog()
        Me.lblExit.Visible = True
    End Sub

    Private Sub txtActivationcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtActivationcode.TextChanged
        If m_oASPair.Fits(txtActivationcode.Text) Then
        End If
        ' IsActivated is re-evaluated after every edit of the code.
        doDialog()
    End Sub

    Private Sub tmrWait4AC_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWait4AC.Tick
        ' Before the download starts, each tick retries the connection. Afterwards the timer waits
        ' until m_oACT is idle, stops itself, and puts the first fitting key into the text box,
        ' whose TextChanged handler runs doDialog again.
        If m_bDownloadStarted Then
            If Not m_oACT.IsBusy Then
                tmrWait4AC.Enabled = False
                Dim S As String = KeyListScan(S_KEYLIST)
                If S <> "" Then Me.txtActivationcode.Text = S
            End If
        Else
            WebConnectionStatus()

        End If
        doDialog()
    End Sub

    ''' <summary>
    ''' Returns the first line that Fits accepts. If nothing fits, the file is missing or reading
    ''' fails, it returns an empty result, because exceptions are swallowed.
    ''' </summary>
    Private Function KeyListScan(ByVal sFile As String) As String
        Dim sKey As String = ""
        Try
            Using verisson As New StreamReader(sFile)
                Dim sLine As String
                Do
                    sLine = verisson.ReadLine()
                    If m_oASPair.Fits(sLine) Then sKey = sLine
                Loop Until sLine Is Nothing Or sKey <> ""
                verisson.Close()
            End Using
        Catch e As Exception
        End Try
        KeyListScan = sKey
    End Function

    Private Sub lblBenefits_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblBenefits.LinkClicked
        Dim dlg As New frmAKeyBenefits
        dlg.ShowDialog()
        dlg = Nothing
    End Sub

    Private Sub lblStart_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblStart.LinkClicked
        StartMainApplication()
    End Sub

    Private Sub lblWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWebsite.LinkClicked
        ' Puts the serial number on the clipboard, then opens S_DOWNLOADURL with the shell's
        ' default handler.
        Clipboard.SetDataObject(m_oASPair.SerialNo)
        System.Diagnostics.Process.Start(S_DOWNLOADURL)
    End Sub
#End Region

End Class
