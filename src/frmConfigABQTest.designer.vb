<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigABQTest
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigABQTest))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.nudRows = New System.Windows.Forms.NumericUpDown
        Me.nudCols = New System.Windows.Forms.NumericUpDown
        Me.Rows = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTime = New System.Windows.Forms.MaskedTextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.chkHiddenTime = New System.Windows.Forms.CheckBox
        Me.clrDlg = New System.Windows.Forms.ColorDialog
        Me.fntDlg = New System.Windows.Forms.FontDialog
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFind = New System.Windows.Forms.TextBox
        Me.txtPool = New System.Windows.Forms.TextBox
        Me.btnForeColor = New System.Windows.Forms.Button
        Me.btnBackColor = New System.Windows.Forms.Button
        Me.lblSample = New System.Windows.Forms.Label
        Me.nudBlanks = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnFont = New System.Windows.Forms.Button
        Me.chkUnstrike = New System.Windows.Forms.CheckBox
        Me.chkFullscreen = New System.Windows.Forms.CheckBox
        Me.btnDelResults = New System.Windows.Forms.Button
        CType(Me.nudRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBlanks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightYellow
        Me.Label1.Location = New System.Drawing.Point(27, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        '
        'txtName
        '
        Me.txtName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(113, 26)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(130, 22)
        Me.txtName.TabIndex = 1
        '
        'nudRows
        '
        Me.nudRows.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRows.Location = New System.Drawing.Point(113, 86)
        Me.nudRows.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nudRows.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRows.Name = "nudRows"
        Me.nudRows.Size = New System.Drawing.Size(37, 22)
        Me.nudRows.TabIndex = 2
        Me.nudRows.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudCols
        '
        Me.nudCols.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCols.Location = New System.Drawing.Point(113, 56)
        Me.nudCols.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nudCols.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudCols.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCols.Name = "nudCols"
        Me.nudCols.Size = New System.Drawing.Size(37, 22)
        Me.nudCols.TabIndex = 3
        Me.nudCols.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Rows
        '
        Me.Rows.AutoSize = True
        Me.Rows.BackColor = System.Drawing.Color.Transparent
        Me.Rows.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rows.ForeColor = System.Drawing.Color.LightYellow
        Me.Rows.Location = New System.Drawing.Point(27, 88)
        Me.Rows.Name = "Rows"
        Me.Rows.Size = New System.Drawing.Size(40, 16)
        Me.Rows.TabIndex = 4
        Me.Rows.Text = "Rows"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightYellow
        Me.Label2.Location = New System.Drawing.Point(27, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Cols"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightYellow
        Me.Label3.Location = New System.Drawing.Point(261, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Time"
        '
        'txtTime
        '
        Me.txtTime.BeepOnError = True
        Me.txtTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTime.Location = New System.Drawing.Point(300, 149)
        Me.txtTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTime.Mask = "00:00"
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(44, 22)
        Me.txtTime.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.Delete16
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(261, 269)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 28)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Cancel"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = My.Resources.Resources.Save16
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.Location = New System.Drawing.Point(337, 269)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(70, 28)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'chkHiddenTime
        '
        Me.chkHiddenTime.AutoSize = True
        Me.chkHiddenTime.BackColor = System.Drawing.Color.Transparent
        Me.chkHiddenTime.ForeColor = System.Drawing.Color.LightYellow
        Me.chkHiddenTime.Location = New System.Drawing.Point(261, 174)
        Me.chkHiddenTime.Name = "chkHiddenTime"
        Me.chkHiddenTime.Size = New System.Drawing.Size(82, 20)
        Me.chkHiddenTime.TabIndex = 10
        Me.chkHiddenTime.Text = "Hide time"
        Me.chkHiddenTime.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.LightYellow
        Me.Label4.Location = New System.Drawing.Point(27, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Find chars"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.LightYellow
        Me.Label5.Location = New System.Drawing.Point(27, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Char pool"
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(113, 173)
        Me.txtFind.MaxLength = 16
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(130, 22)
        Me.txtFind.TabIndex = 13
        '
        'txtPool
        '
        Me.txtPool.Location = New System.Drawing.Point(113, 201)
        Me.txtPool.MaxLength = 60
        Me.txtPool.Multiline = True
        Me.txtPool.Name = "txtPool"
        Me.txtPool.Size = New System.Drawing.Size(130, 63)
        Me.txtPool.TabIndex = 14
        '
        'btnForeColor
        '
        Me.btnForeColor.BackColor = System.Drawing.Color.White
        Me.btnForeColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnForeColor.ForeColor = System.Drawing.Color.Black
        Me.btnForeColor.Location = New System.Drawing.Point(30, 270)
        Me.btnForeColor.Name = "btnForeColor"
        Me.btnForeColor.Size = New System.Drawing.Size(77, 27)
        Me.btnForeColor.TabIndex = 15
        Me.btnForeColor.Text = "ForeColor"
        Me.btnForeColor.UseVisualStyleBackColor = False
        '
        'btnBackColor
        '
        Me.btnBackColor.BackColor = System.Drawing.Color.White
        Me.btnBackColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackColor.ForeColor = System.Drawing.Color.Black
        Me.btnBackColor.Location = New System.Drawing.Point(113, 270)
        Me.btnBackColor.Name = "btnBackColor"
        Me.btnBackColor.Size = New System.Drawing.Size(79, 27)
        Me.btnBackColor.TabIndex = 16
        Me.btnBackColor.Text = "BackColor"
        Me.btnBackColor.UseVisualStyleBackColor = False
        '
        'lblSample
        '
        Me.lblSample.BackColor = System.Drawing.Color.White
        Me.lblSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSample.ForeColor = System.Drawing.Color.Black
        Me.lblSample.Location = New System.Drawing.Point(261, 26)
        Me.lblSample.Name = "lblSample"
        Me.lblSample.Size = New System.Drawing.Size(144, 111)
        Me.lblSample.TabIndex = 17
        Me.lblSample.Text = "s a m p l e t e x t"
        '
        'nudBlanks
        '
        Me.nudBlanks.Location = New System.Drawing.Point(113, 115)
        Me.nudBlanks.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudBlanks.Name = "nudBlanks"
        Me.nudBlanks.Size = New System.Drawing.Size(37, 22)
        Me.nudBlanks.TabIndex = 18
        Me.nudBlanks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.LightYellow
        Me.Label6.Location = New System.Drawing.Point(27, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Blanks"
        '
        'btnFont
        '
        Me.btnFont.BackColor = System.Drawing.Color.White
        Me.btnFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFont.ForeColor = System.Drawing.Color.Black
        Me.btnFont.Location = New System.Drawing.Point(198, 270)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(45, 27)
        Me.btnFont.TabIndex = 20
        Me.btnFont.Text = "Font"
        Me.btnFont.UseVisualStyleBackColor = False
        '
        'chkUnstrike
        '
        Me.chkUnstrike.AutoSize = True
        Me.chkUnstrike.BackColor = System.Drawing.Color.Transparent
        Me.chkUnstrike.Checked = True
        Me.chkUnstrike.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnstrike.ForeColor = System.Drawing.Color.LightYellow
        Me.chkUnstrike.Location = New System.Drawing.Point(113, 143)
        Me.chkUnstrike.Name = "chkUnstrike"
        Me.chkUnstrike.Size = New System.Drawing.Size(75, 20)
        Me.chkUnstrike.TabIndex = 21
        Me.chkUnstrike.Text = "Unstrike"
        Me.chkUnstrike.UseVisualStyleBackColor = False
        '
        'chkFullscreen
        '
        Me.chkFullscreen.AutoSize = True
        Me.chkFullscreen.BackColor = System.Drawing.Color.Transparent
        Me.chkFullscreen.ForeColor = System.Drawing.Color.LightYellow
        Me.chkFullscreen.Location = New System.Drawing.Point(261, 200)
        Me.chkFullscreen.Name = "chkFullscreen"
        Me.chkFullscreen.Size = New System.Drawing.Size(122, 20)
        Me.chkFullscreen.TabIndex = 22
        Me.chkFullscreen.Text = "Start maximized"
        Me.chkFullscreen.UseVisualStyleBackColor = False
        '
        'btnDelResults
        '
        Me.btnDelResults.Location = New System.Drawing.Point(261, 241)
        Me.btnDelResults.Name = "btnDelResults"
        Me.btnDelResults.Size = New System.Drawing.Size(143, 22)
        Me.btnDelResults.TabIndex = 23
        Me.btnDelResults.Text = "Delete results"
        Me.btnDelResults.UseVisualStyleBackColor = True
        '
        'frmConfigABQTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(417, 310)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDelResults)
        Me.Controls.Add(Me.chkFullscreen)
        Me.Controls.Add(Me.chkUnstrike)
        Me.Controls.Add(Me.btnFont)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nudBlanks)
        Me.Controls.Add(Me.lblSample)
        Me.Controls.Add(Me.btnBackColor)
        Me.Controls.Add(Me.btnForeColor)
        Me.Controls.Add(Me.txtPool)
        Me.Controls.Add(Me.txtFind)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkHiddenTime)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Rows)
        Me.Controls.Add(Me.nudCols)
        Me.Controls.Add(Me.nudRows)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmConfigABQTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  Config ABQ-Test"
        CType(Me.nudRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBlanks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents nudRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCols As System.Windows.Forms.NumericUpDown
    Friend WithEvents Rows As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkHiddenTime As System.Windows.Forms.CheckBox
    Friend WithEvents clrDlg As System.Windows.Forms.ColorDialog
    Friend WithEvents fntDlg As System.Windows.Forms.FontDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents txtPool As System.Windows.Forms.TextBox
    Friend WithEvents btnForeColor As System.Windows.Forms.Button
    Friend WithEvents btnBackColor As System.Windows.Forms.Button
    Friend WithEvents lblSample As System.Windows.Forms.Label
    Friend WithEvents nudBlanks As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents chkUnstrike As System.Windows.Forms.CheckBox
    Friend WithEvents chkFullscreen As System.Windows.Forms.CheckBox
    Friend WithEvents btnDelResults As System.Windows.Forms.Button
End Class
