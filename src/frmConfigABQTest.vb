''' <summary>
''' Edits one clsABQConfig record, either loaded by the name passed to the constructor or started
''' empty through Clear. On load, every stored setting is copied into the controls, and the time is
''' shown as MM:SS. Edits to the name, find text, pool, rows, columns or time re-run doDialog, which
''' enables OK only when the input is usable. Pool and blank-count edits rebuild the sample label.
''' The sample label's colours and font are what OK writes back, and the form closes only when Save
''' reports success.
''' </summary>
Public Class frmConfigABQTest
  Private m_oConfig As New clsABQConfig
  Public Sub New(ByVal sBez As String)
    InitializeComponent()
    m_oConfig.Load(sBez)
  End Sub
  Public Sub New(ByVal i As Integer)
    InitializeComponent()
    m_oConfig.Clear()
  End Sub
  Private Sub frmConfigABQTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.txtName.Text = m_oConfig.Name
    Me.nudCols.Value = m_oConfig.Cols
    Me.nudRows.Value = m_oConfig.Rows
    Me.nudBlanks.Value = m_oConfig.Blanks
    Me.txtFind.Text = m_oConfig.Find
    Me.txtPool.Text = m_oConfig.Pool
    Me.chkUnstrike.Checked = m_oConfig.Unstrike
    ' Seconds become zero-padded minutes and seconds, so 125 shows as "02:05".
    Me.txtTime.Text = Format(m_oConfig.Seconds \ 60, "00") & ":" & Format(m_oConfig.Seconds Mod 60, "00")
    Me.chkHiddenTime.Checked = m_oConfig.HideTime
    Me.chkFullscreen.Checked = m_oConfig.Fullscreen
    ' Colours are stored as ARGB integer strings. If conversion or GetFont throws, the label keeps
    ' whatever colours and font it had so far.
    Try
      Me.lblSample.ForeColor = Color.FromArgb(CInt(m_oConfig.ForeColor))
      Me.lblSample.BackColor = Color.FromArgb(CInt(m_oConfig.BackColor))
      Me.lblSample.Font = m_oConfig.GetFont
    Catch
    End Try
    updateSample()
  End Sub
  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    m_oConfig.Name = Me.txtName.Text
    m_oConfig.Cols = CInt(Me.nudCols.Value)
    m_oConfig.Rows = CInt(Me.nudRows.Value)
    m_oConfig.Blanks = CInt(Me.nudBlanks.Value)
    m_oConfig.Find = Me.txtFind.Text
    m_oConfig.Pool = Me.txtPool.Text
    m_oConfig.Unstrike = Me.chkUnstrike.Checked
    m_oConfig.ForeColor = Me.lblSample.ForeColor.ToArgb().ToString()
    m_oConfig.BackColor = Me.lblSample.BackColor.ToArgb().ToString()
    m_oConfig.SetFont(Me.lblSample.Font)
    ' Minutes are read from characters 0–1 and seconds from characters 3–4, so "02:05" gives
    ' 2*60+5 = 125. A shorter text throws here, but doDialog keeps OK disabled whenever this same
    ' parse fails.
    m_oConfig.Seconds = CInt((Val(Me.txtTime.Text.Substring(0, 2)) * 60) + Val(Me.txtTime.Text.Substring(3, 2)))
    m_oConfig.HideTime = Me.chkHiddenTime.Checked
    m_oConfig.Fullscreen = Me.chkFullscreen.Checked
    ' The author field is filled from the e-mail of a newly created activation-code pair.
    Dim oAK As New clsActivationcodeSerialPair
    m_oConfig.Author = oAK.EMail
    oAK = Nothing
    ' If Save fails, the form stays open with its edits intact.
    If m_oConfig.Save Then
      m_oConfig = Nothing
      Me.Close()
    End If
  End Sub
  Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
    doDialog()
  End Sub
  Private Sub doDialog()
    Dim iSeconds As Integer
    Try
      ' Any text too short to slice or unreadable as numbers counts as zero seconds, which blocks
      ' OK below.
      iSeconds = CInt((Val(Me.txtTime.Text.Substring(0, 2)) * 60) + Val(Me.txtTime.Text.Substring(3, 2)))
    Catch ex As Exception
      iSeconds = 0
    End Try
    ' The pool must be at least twice as long as the trimmed find text. With find "ab", the pool
    ' needs four or more characters.
    If Trim(Me.txtName.Text) = "" Or Trim(Me.txtFind.Text) = "" Or Trim(Me.txtPool.Text).Length < 2 * Trim(Me.txtFind.Text).Length Or Me.nudRows.Value = 0 Or Me.nudCols.Value = 0 Or iSeconds = 0 Then
      Me.btnOK.Enabled = False
    Else
      Me.btnOK.Enabled = True
    End If
  End Sub
  Private Sub nudBlanks_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBlanks.ValueChanged
    updateSample()
  End Sub
  Private Sub updateSample()
    Dim sSample As String = ""
    For i As Integer = 0 To Me.txtPool.Text.Length - 1
      ' Each pool character is preceded by the chosen number of spaces. With pool "XYZ" and 2
      ' blanks, this builds "  X  Y  Z", which Trim turns into "X  Y  Z".
      sSample &= Space(CInt(Me.nudBlanks.Value)) & Me.txtPool.Text.Substring(i, 1)
    Next i
    lblSample.Text = Trim(sSample)
  End Sub
  Private Sub nudRows_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRows.ValueChanged
    doDialog()
  End Sub
  Private Sub nudCols_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCols.ValueChanged
    doDialog()
  End Sub
  Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
    doDialog()
  End Sub
  Private Sub txtPool_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPool.TextChanged
    doDialog()
    updateSample()
  End Sub
  Private Sub txtTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTime.TextChanged
    doDialog()
  End Sub
  Private Sub btnForeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForeColor.Click
    clrDlg.Color = lblSample.ForeColor
    If clrDlg.ShowDialog = DialogResult.OK Then lblSample.ForeColor = clrDlg.Color
  End Sub
  Private Sub btnBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackColor.Click
    clrDlg.Color = lblSample.BackColor
    If clrDlg.ShowDialog = DialogResult.OK Then lblSample.BackColor = clrDlg.Color
  End Sub
  Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
    fntDlg.Font = lblSample.Font
    If fntDlg.ShowDialog = DialogResult.OK Then lblSample.Font = fntDlg.Font
  End Sub
  Private Sub btnDelResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelResults.Click
    m_oConfig.DeleteResults()
    ' The button is disabled after one deletion so it cannot be pressed twice in the same session.
    Me.btnDelResults.Enabled = False
  End Sub
End Class
