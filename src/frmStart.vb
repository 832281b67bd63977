''' <summary>
''' Main window that lists the test configurations found as .TCF files, shows the selected one's
''' settings and a statistics chart, and opens the config, run and delete dialogs. A selection
''' change runs TrailDefaultSetListIndex, then doDialog and fillConfigLabel, then refills m_oStat
''' for the selected name and redraws the chart through StatisticUpdate. When m_oACS reports not
''' activated, the form rewrites TRIALDEFAULT.TCF with fixed settings and forces the selection back
''' to that entry. Mouse handlers over picStats highlight the chart column under the pointer, and a
''' click opens a run dialog for the highlighted column.
''' </summary>
Public Class frmStart
    Private m_oStat As New clsABQStatistic
    Private m_oCfg As New clsABQConfig
    ''' <summary>
    ''' Set only by showItemRect when the unit width is positive, so updateItemRect, which MouseMove
    ''' calls only while this is True, never divides by zero.
    ''' </summary>
    Private m_bShowItemRect As Boolean
    ''' <summary>
    ''' Pixel width of one chart column, cached from m_oStat when the pointer enters and reused by
    ''' updateItemRect and drawUnit.
    ''' </summary>
    Private m_iUnitWidth As Integer
    ''' <summary>
    ''' Index of the column last highlighted. picStats_Click uses it, so a click without a prior
    ''' highlight uses whatever value it last held, zero at start.
    ''' </summary>
    Private m_iCurrentUnit As Integer
    Private m_oACS As New clsActivationcodeSerialPair
    ''' <summary>
    ''' Stops a nested call from starting a second write while one is running. The flag is cleared
    ''' after the Try, so a failed write does not leave it set.
    ''' </summary>
    Private m_bTDWriteInProgress As Boolean

    Private Sub TrailDefaultWriteConfig()
        ' Activated copies skip this entirely, so TRIALDEFAULT.TCF is neither created nor restored
        ' for them.
        If m_oACS.IsActivated Then Exit Sub

        If Me.m_bTDWriteInProgress = True Then Exit Sub
        Me.m_bTDWriteInProgress = True

        ' Fixed default settings as XML. Because it is rewritten before every test run, any edits
        ' to the trial configuration are overwritten with these values.
        Dim sDefCfg As String = _
        "<?xml version=""1.0"" encoding=""utf-8""?><clsABQConfig xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><Modified>2007-03-13T07:32:29.296875+01:00</Modified><Fullscreen>false</Fullscreen><Name>TRIALDEFAULT</Name><Rows>20</Rows><Cols>20</Cols><Blanks>2</Blanks><Find>ehp</Find><Pool>wertzuiopsdfghjklyxcvnm</Pool><Unstrike>true</Unstrike><BackColor>-1</BackColor><ForeColor>-12582848</ForeColor><Seconds>120</Seconds><HideTime>false</HideTime></clsABQConfig>"

        Try
            ' Relative path, so the file lands in the current directory, where fillList's Dir
            ' search also looks. Write errors are swallowed and the method just returns.
            Using sw As New System.IO.StreamWriter("TRIALDEFAULT.TCF")
                sw.WriteLine(sDefCfg)
                sw.Close()
            End Using
        Catch
            'Do nothing
        End Try

        Me.m_bTDWriteInProgress = False
    End Sub

    Private Sub TrailDefaultSetListIndex()
        If m_oACS.IsActivated Then Exit Sub

        If Me.lstTestConfigs.SelectedIndex < 0 Then Exit Sub

        ' Stops the recursion below: setting SelectedIndex raises SelectedIndexChanged, which
        ' calls back here and exits because TRIALDEFAULT is now selected.
        If Me.lstTestConfigs.SelectedItem.ToString = "TRIALDEFAULT" Then Exit Sub

        ' The loop does not exit on a match, so with duplicate names the last one is selected.
        For i As Integer = 0 To Me.lstTestConfigs.Items.Count - 1
            If Me.lstTestConfigs.Items(i) = "TRIALDEFAULT" Then
                Me.lstTestConfigs.SelectedIndex = i
            End If
        Next
    End Sub

#Region "Eventhandlers"
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Close()
    End Sub

    Private Sub btnStartTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartTest.Click
        ' Called first so the trial file exists with default settings before frmRunTest opens it
        ' by name.
        Me.TrailDefaultWriteConfig()
        Using frmTest As New frmRunTest(Me.lstTestConfigs.SelectedItem.ToString)
            frmTest.ShowDialog()
        End Using

        ' Reloaded after the dialog closes so the chart includes the run just finished.
        Me.m_oStat.Fill(Me.lstTestConfigs.SelectedItem.ToString)
        StatisticUpdate()
    End Sub

    Private Sub btnConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConfig.Click
        Dim frmCfg As New frmConfigABQTest(Me.lstTestConfigs.SelectedItem.ToString)
        frmCfg.ShowDialog()
        frmCfg.Dispose()
        frmCfg = Nothing
        fillList()
    End Sub

    Private Sub btnAddTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddTest.Click
        ' Passes -1 instead of a configuration name, and the list is refilled afterwards so a
        ' newly saved file appears.
        Dim frmAdd As New frmConfigABQTest(-1)
        frmAdd.ShowDialog()
        frmAdd.Dispose()
        frmAdd = Nothing
        fillList()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim r As DialogResult = MessageBox.Show("Really want to delete " + Me.lstTestConfigs.SelectedItem.ToString, "Confirm delete file", MessageBoxButtons.YesNo)
        If r = DialogResult.Yes Then
            ' If any step throws, the remaining steps are skipped and the error is shown.
            Try
                System.IO.File.Delete(Me.lstTestConfigs.SelectedItem.ToString + ".TCF")
                Dim oTest As New clsABQTest(Me.lstTestConfigs.SelectedItem.ToString)
                oTest.Delete()
                ' In trial mode this recreates TRIALDEFAULT.TCF, so deleting that entry brings it
                ' straight back.
                Me.TrailDefaultWriteConfig()
                fillList()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_oStat.Clear(picStats)
        fillList()
        ' Selecting index 0 raises SelectedIndexChanged, which fills the labels and the chart.
        If Me.lstTestConfigs.Items.Count > 0 Then
            Me.lstTestConfigs.SelectedIndex = 0
        Else
            ' The list was empty, so a trial copy writes the default file and the refill lists it.
            ' No item is selected, so the buttons stay disabled.
            Me.TrailDefaultWriteConfig()
            fillList()
        End If
        Me.Opacity = 0.95
        Me.tt.SetToolTip(Me.picWeb, "Visit DraroNia.com")
    End Sub

    Private Sub lstTestConfigs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTestConfigs.SelectedIndexChanged
        Me.TrailDefaultSetListIndex()
        doDialog()
        If Me.lstTestConfigs.SelectedIndex >= 0 Then
            Me.m_oStat.Fill(Me.lstTestConfigs.SelectedItem.ToString)
            StatisticUpdate()
        End If
    End Sub
#End Region

#Region "Filler/Updater/Dialogmanager"
    Private Sub fillList()
        ' Clearing drops the selection to -1, so the doDialog call at the end disables the buttons
        ' and shows the unknown placeholders until something is selected again.
        Me.lstTestConfigs.Items.Clear()
        Dim sItem As String
        sItem = Dir("*.TCF")
        Do While sItem <> ""
            ' Removes the four-character ".TCF" extension, so "Easy.TCF" is listed as "Easy". That
            ' bare name is what the other methods pass to the config, test and statistic classes.
            Me.lstTestConfigs.Items.Add(sItem.Substring(0, sItem.Length - 4))
            sItem = Dir()
        Loop

        doDialog()
    End Sub

    Private Sub fillConfigLabel()
        If Me.lstTestConfigs.SelectedIndex >= 0 Then
            m_oCfg.Load(Me.lstTestConfigs.SelectedItem.ToString)
            Me.lblMatrix.Text = m_oCfg.Cols.ToString + "x" + m_oCfg.Rows.ToString
            Me.lblMatrix.Enabled = True
            Me.lblFind.Text = m_oCfg.Find
            Me.lblFind.Enabled = True
            Me.lblSeconds.Text = m_oCfg.Seconds.ToString
            Me.lblSeconds.Enabled = True
            If m_oCfg.HideTime Then
                Me.picTime.Image = My.Resources.timehidden
            Else
                Me.picTime.Image = My.Resources.time
            End If
            Me.picFind.Image = My.Resources.find
        Else
            Me.lblMatrix.Text = "__x__"
            Me.lblMatrix.Enabled = False
            Me.lblFind.Text = "???"
            Me.lblFind.Enabled = False
            Me.lblSeconds.Text = "???"
            Me.lblSeconds.Enabled = False
            Me.picTime.Image = My.Resources.timeunknown
            Me.picFind.Image = My.Resources.findunknown
        End If
    End Sub

    Private Sub doDialog()
        If Me.lstTestConfigs.SelectedIndex >= 0 Then
            Me.btnConfig.Enabled = True
            Me.btnDelete.Enabled = True
            Me.btnStartTest.Enabled = True
            ' In trial mode the labels refresh only for TRIALDEFAULT, and other selections keep
            ' the previous text. TrailDefaultSetListIndex normally moves the selection there
            ' first.
            If m_oACS.IsActivated Or Me.lstTestConfigs.SelectedItem.ToString = "TRIALDEFAULT" Then
                fillConfigLabel()
            End If
        Else
            Me.btnConfig.Enabled = False
            Me.btnDelete.Enabled = False
            Me.btnStartTest.Enabled = False
            fillConfigLabel()
        End If
    End Sub

    Private Sub StatisticUpdate()
        ' Redraws from a cleared image, which also removes any column highlight drawn by drawUnit.
        m_oStat.Clear(picStats)
        m_oStat.Show(picStats, Me.chkTime.Checked, Me.chkWC.Checked, Me.chkNF.Checked)
    End Sub
#End Region

#Region "Statistic-Diagram MouseOver/Click"
    Private Sub picStats_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStats.MouseEnter
        ' With fewer than two entries no highlighting starts, so MouseMove does nothing.
        If m_oStat.Count > 1 Then showItemRect(Me.picStats.PointToClient(Control.MousePosition))
    End Sub

    Private Sub picStats_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStats.MouseMove
        If Me.m_bShowItemRect Then updateItemRect(Me.picStats.PointToClient(Control.MousePosition))
    End Sub

    Private Sub picStats_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStats.MouseLeave
        Me.hideItemRect()
    End Sub

    Private Sub showItemRect(ByVal pnt As Point)
        m_iUnitWidth = m_oStat.UnitWidth
        If m_iUnitWidth > 0 Then
            Me.m_bShowItemRect = True

            ' Rounds to the nearest column centre at iUnit * width. With width 10, X = 14 gives
            ' (14 + 5) \ 10 = 1 and X = 15 gives 20 \ 10 = 2.
            Dim iUnit As Integer = ((pnt.X + m_iUnitWidth / 2) \ m_iUnitWidth)

            drawUnit(iUnit)
            Me.m_iCurrentUnit = iUnit
        End If
    End Sub

    Private Sub hideItemRect()
        Me.m_bShowItemRect = False

        'clear image
        StatisticUpdate()
    End Sub

    Private Sub updateItemRect(ByVal pnt As Point)
        Dim iUnit As Integer = ((pnt.X + Me.m_iUnitWidth / 2) \ Me.m_iUnitWidth)
        ' Redraws only when the pointer crosses into another column, not on every mouse move.
        If Me.m_iCurrentUnit <> iUnit Then
            Me.m_iCurrentUnit = iUnit

            drawUnit(iUnit)
        End If
    End Sub

    Private Sub drawUnit(ByVal iUnit As Integer)
        ' Centres the band on iUnit * width. With width 10 and unit 2 it starts at 20 - 5 = 15 and
        ' covers 15 to 24, the same X range that maps to unit 2.
        Dim iX As Integer = (iUnit * Me.m_iUnitWidth - Me.m_iUnitWidth / 2)
        Dim w As Integer = Me.m_iUnitWidth

        'redraw statistic
        m_oStat.Clear(picStats)
        Dim g As Graphics = Graphics.FromImage(picStats.Image)
        ' The band is painted before m_oStat.Show, so the chart is drawn on top of the highlight.
        g.FillRectangle(Brushes.AliceBlue, iX, 0, w, Me.picStats.Height)
        g.Dispose()
        m_oStat.Show(Me.picStats, Me.chkTime.Checked, Me.chkWC.Checked, Me.chkNF.Checked)
        Me.picStats.Refresh()
    End Sub

    Private Sub chkTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTime.CheckedChanged
        StatisticUpdate()
    End Sub

    Private Sub chkWC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWC.CheckedChanged
        StatisticUpdate()
    End Sub

    Private Sub chkNF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNF.CheckedChanged
        StatisticUpdate()
    End Sub

    Private Sub picStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picStats.Click
        Dim frmTest As New frmRunTest(m_oStat.ID(Me.m_iCurrentUnit))
        frmTest.ShowDialog()
        frmTest.Dispose()
        frmTest = Nothing
    End Sub
#End Region

#Region "Drag/Drop"
    Private Sub lstTestConfigs_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstTestConfigs.DragEnter
        ' Any file drop is accepted here. Files without a .TCF extension are still copied but
        ' never appear in the list.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lstTestConfigs_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstTestConfigs.DragDrop
        Dim files() As String
        Dim file As String
        files = e.Data.GetData("FileDrop", False)
        For i As Integer = 0 To files.Length - 1
            ' InStrRev returns a 1-based position, which is also the 0-based index of the next
            ' character. The last "\" or "/" counts, so "C:\a\b.TCF" and "/a/b.TCF" both give "b.TCF".
            file = files(i).Substring(Math.Max(InStrRev(files(i), "\"), InStrRev(files(i), "/")))
            ' Copies into the application's startup folder under the same file name, and the list
            ' is then refilled from the .TCF files.
            FileCopy(files(i), Application.StartupPath + "/" + file)
        Next

        fillList()
        Me.doDialog()
    End Sub
#End Region
    Private Sub picWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picWeb.Click
        Process.Start("http://draronia.com")
    End Sub
End Class
