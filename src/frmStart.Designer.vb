<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.lstTestConfigs = New System.Windows.Forms.ListBox
        Me.btnStartTest = New System.Windows.Forms.Button
        Me.btnConfig = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnAddTest = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.picStats = New System.Windows.Forms.PictureBox
        Me.chkTime = New System.Windows.Forms.CheckBox
        Me.chkWC = New System.Windows.Forms.CheckBox
        Me.chkNF = New System.Windows.Forms.CheckBox
        Me.lblMatrix = New System.Windows.Forms.Label
        Me.picFind = New System.Windows.Forms.PictureBox
        Me.lblFind = New System.Windows.Forms.Label
        Me.picTime = New System.Windows.Forms.PictureBox
        Me.lblSeconds = New System.Windows.Forms.Label
        Me.imglst = New System.Windows.Forms.ImageList(Me.components)
        Me.picWeb = New System.Windows.Forms.PictureBox
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.picStats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstTestConfigs
        '
        Me.lstTestConfigs.AllowDrop = True
        Me.lstTestConfigs.FormattingEnabled = True
        Me.lstTestConfigs.ItemHeight = 16
        Me.lstTestConfigs.Location = New System.Drawing.Point(12, 12)
        Me.lstTestConfigs.Name = "lstTestConfigs"
        Me.lstTestConfigs.Size = New System.Drawing.Size(157, 164)
        Me.lstTestConfigs.TabIndex = 0
        '
        'btnStartTest
        '
        Me.btnStartTest.Enabled = False
        Me.btnStartTest.Image = My.Resources.Resources.Forward16
        Me.btnStartTest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStartTest.Location = New System.Drawing.Point(174, 60)
        Me.btnStartTest.Name = "btnStartTest"
        Me.btnStartTest.Size = New System.Drawing.Size(151, 28)
        Me.btnStartTest.TabIndex = 1
        Me.btnStartTest.Text = "Start"
        Me.btnStartTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStartTest.UseVisualStyleBackColor = True
        '
        'btnConfig
        '
        Me.btnConfig.Enabled = False
        Me.btnConfig.Image = My.Resources.Resources.Properties16
        Me.btnConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConfig.Location = New System.Drawing.Point(254, 94)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(72, 26)
        Me.btnConfig.TabIndex = 2
        Me.btnConfig.Text = "Config"
        Me.btnConfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConfig.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = My.Resources.Resources.Exit16
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExit.Location = New System.Drawing.Point(254, 128)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 26)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "Exit"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnAddTest
        '
        Me.btnAddTest.Image = My.Resources.Resources.Plus16
        Me.btnAddTest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddTest.Location = New System.Drawing.Point(175, 94)
        Me.btnAddTest.Name = "btnAddTest"
        Me.btnAddTest.Size = New System.Drawing.Size(72, 26)
        Me.btnAddTest.TabIndex = 4
        Me.btnAddTest.Text = "Add"
        Me.btnAddTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddTest.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.Minus16
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.Location = New System.Drawing.Point(175, 128)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 26)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'picStats
        '
        Me.picStats.BackColor = System.Drawing.Color.Transparent
        Me.picStats.Image = CType(resources.GetObject("picStats.Image"), System.Drawing.Image)
        Me.picStats.Location = New System.Drawing.Point(11, 183)
        Me.picStats.Name = "picStats"
        Me.picStats.Size = New System.Drawing.Size(314, 163)
        Me.picStats.TabIndex = 6
        Me.picStats.TabStop = False
        '
        'chkTime
        '
        Me.chkTime.AutoSize = True
        Me.chkTime.BackColor = System.Drawing.Color.Transparent
        Me.chkTime.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTime.Location = New System.Drawing.Point(12, 352)
        Me.chkTime.Name = "chkTime"
        Me.chkTime.Size = New System.Drawing.Size(75, 16)
        Me.chkTime.TabIndex = 7
        Me.chkTime.Text = "%Time used"
        Me.chkTime.UseVisualStyleBackColor = False
        '
        'chkWC
        '
        Me.chkWC.AutoSize = True
        Me.chkWC.BackColor = System.Drawing.Color.Transparent
        Me.chkWC.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWC.ForeColor = System.Drawing.Color.Blue
        Me.chkWC.Location = New System.Drawing.Point(93, 352)
        Me.chkWC.Name = "chkWC"
        Me.chkWC.Size = New System.Drawing.Size(51, 16)
        Me.chkWC.TabIndex = 8
        Me.chkWC.Text = "Wrong"
        Me.chkWC.UseVisualStyleBackColor = False
        '
        'chkNF
        '
        Me.chkNF.AutoSize = True
        Me.chkNF.BackColor = System.Drawing.Color.Transparent
        Me.chkNF.Checked = True
        Me.chkNF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNF.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNF.ForeColor = System.Drawing.Color.Red
        Me.chkNF.Location = New System.Drawing.Point(174, 352)
        Me.chkNF.Name = "chkNF"
        Me.chkNF.Size = New System.Drawing.Size(53, 16)
        Me.chkNF.TabIndex = 9
        Me.chkNF.Text = "Missed"
        Me.chkNF.UseVisualStyleBackColor = False
        '
        'lblMatrix
        '
        Me.lblMatrix.AutoSize = True
        Me.lblMatrix.BackColor = System.Drawing.Color.Transparent
        Me.lblMatrix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatrix.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblMatrix.Location = New System.Drawing.Point(175, 161)
        Me.lblMatrix.Name = "lblMatrix"
        Me.lblMatrix.Size = New System.Drawing.Size(37, 14)
        Me.lblMatrix.TabIndex = 10
        Me.lblMatrix.Text = "__x__"
        '
        'picFind
        '
        Me.picFind.BackColor = System.Drawing.Color.Transparent
        Me.picFind.Image = My.Resources.Resources.findunknown
        Me.picFind.Location = New System.Drawing.Point(218, 161)
        Me.picFind.Name = "picFind"
        Me.picFind.Size = New System.Drawing.Size(16, 16)
        Me.picFind.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFind.TabIndex = 11
        Me.picFind.TabStop = False
        '
        'lblFind
        '
        Me.lblFind.AutoSize = True
        Me.lblFind.BackColor = System.Drawing.Color.Transparent
        Me.lblFind.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFind.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblFind.Location = New System.Drawing.Point(231, 161)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(25, 14)
        Me.lblFind.TabIndex = 12
        Me.lblFind.Text = "abq"
        '
        'picTime
        '
        Me.picTime.BackColor = System.Drawing.Color.Transparent
        Me.picTime.Image = My.Resources.Resources.timeunknown
        Me.picTime.Location = New System.Drawing.Point(285, 161)
        Me.picTime.Name = "picTime"
        Me.picTime.Size = New System.Drawing.Size(16, 16)
        Me.picTime.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTime.TabIndex = 13
        Me.picTime.TabStop = False
        '
        'lblSeconds
        '
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.BackColor = System.Drawing.Color.Transparent
        Me.lblSeconds.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeconds.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSeconds.Location = New System.Drawing.Point(301, 162)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(25, 14)
        Me.lblSeconds.TabIndex = 14
        Me.lblSeconds.Text = "480"
        '
        'imglst
        '
        Me.imglst.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imglst.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglst.TransparentColor = System.Drawing.Color.Transparent
        '
        'picWeb
        '
        Me.picWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picWeb.Image = My.Resources.Resources.pcweblink
        Me.picWeb.Location = New System.Drawing.Point(174, 12)
        Me.picWeb.Name = "picWeb"
        Me.picWeb.Size = New System.Drawing.Size(151, 50)
        Me.picWeb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWeb.TabIndex = 15
        Me.picWeb.TabStop = False
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(339, 378)
        Me.Controls.Add(Me.picWeb)
        Me.Controls.Add(Me.picTime)
        Me.Controls.Add(Me.picFind)
        Me.Controls.Add(Me.lblSeconds)
        Me.Controls.Add(Me.lblFind)
        Me.Controls.Add(Me.lblMatrix)
        Me.Controls.Add(Me.chkNF)
        Me.Controls.Add(Me.chkWC)
        Me.Controls.Add(Me.chkTime)
        Me.Controls.Add(Me.picStats)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAddTest)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnConfig)
        Me.Controls.Add(Me.btnStartTest)
        Me.Controls.Add(Me.lstTestConfigs)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmStart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  DraroNia.com - ABQ-Test"
        CType(Me.picStats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWeb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstTestConfigs As System.Windows.Forms.ListBox
    Friend WithEvents btnStartTest As System.Windows.Forms.Button
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnAddTest As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents picStats As System.Windows.Forms.PictureBox
    Friend WithEvents chkTime As System.Windows.Forms.CheckBox
    Friend WithEvents chkWC As System.Windows.Forms.CheckBox
    Friend WithEvents chkNF As System.Windows.Forms.CheckBox
    Friend WithEvents lblMatrix As System.Windows.Forms.Label
    Friend WithEvents picFind As System.Windows.Forms.PictureBox
    Friend WithEvents lblFind As System.Windows.Forms.Label
    Friend WithEvents picTime As System.Windows.Forms.PictureBox
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents imglst As System.Windows.Forms.ImageList
    Friend WithEvents picWeb As System.Windows.Forms.PictureBox
    Friend WithEvents tt As System.Windows.Forms.ToolTip

End Class
