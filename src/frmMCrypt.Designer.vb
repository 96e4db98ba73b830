<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMCrypt
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMCrypt))
        Me.txtPassWord = New System.Windows.Forms.TextBox()
        Me.cmdProcess = New System.Windows.Forms.Button()
        Me.txtOutputString = New System.Windows.Forms.TextBox()
        Me.txtInputString = New System.Windows.Forms.TextBox()
        Me.cmdCopyInput = New System.Windows.Forms.Button()
        Me.chkShowPassword = New System.Windows.Forms.CheckBox()
        Me.cmdClearInput = New System.Windows.Forms.Button()
        Me.cmdClearOutput = New System.Windows.Forms.Button()
        Me.cmdCopyOutput = New System.Windows.Forms.Button()
        Me.cmdPasteInput = New System.Windows.Forms.Button()
        Me.cmdCharacters = New System.Windows.Forms.Button()
        Me.txtCharacters = New System.Windows.Forms.TextBox()
        Me.cmdPassword = New System.Windows.Forms.Button()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdAbout = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtPassWord
        '
        Me.txtPassWord.Location = New System.Drawing.Point(213, 8)
        Me.txtPassWord.Name = "txtPassWord"
        Me.txtPassWord.Size = New System.Drawing.Size(136, 20)
        Me.txtPassWord.TabIndex = 9
        Me.txtPassWord.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdProcess
        '
        Me.cmdProcess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcess.Location = New System.Drawing.Point(12, 4)
        Me.cmdProcess.Name = "cmdProcess"
        Me.cmdProcess.Size = New System.Drawing.Size(137, 28)
        Me.cmdProcess.TabIndex = 8
        Me.cmdProcess.Text = "- Process -"
        Me.cmdProcess.UseVisualStyleBackColor = True
        '
        'txtOutputString
        '
        Me.txtOutputString.Location = New System.Drawing.Point(12, 199)
        Me.txtOutputString.Multiline = True
        Me.txtOutputString.Name = "txtOutputString"
        Me.txtOutputString.ReadOnly = True
        Me.txtOutputString.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutputString.Size = New System.Drawing.Size(454, 150)
        Me.txtOutputString.TabIndex = 7
        '
        'txtInputString
        '
        Me.txtInputString.Location = New System.Drawing.Point(12, 41)
        Me.txtInputString.Multiline = True
        Me.txtInputString.Name = "txtInputString"
        Me.txtInputString.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInputString.Size = New System.Drawing.Size(454, 150)
        Me.txtInputString.TabIndex = 6
        '
        'cmdCopyInput
        '
        Me.cmdCopyInput.Location = New System.Drawing.Point(472, 70)
        Me.cmdCopyInput.Name = "cmdCopyInput"
        Me.cmdCopyInput.Size = New System.Drawing.Size(98, 23)
        Me.cmdCopyInput.TabIndex = 10
        Me.cmdCopyInput.Text = "Copy Input"
        Me.cmdCopyInput.UseVisualStyleBackColor = True
        '
        'chkShowPassword
        '
        Me.chkShowPassword.AutoSize = True
        Me.chkShowPassword.Location = New System.Drawing.Point(355, 10)
        Me.chkShowPassword.Name = "chkShowPassword"
        Me.chkShowPassword.Size = New System.Drawing.Size(53, 17)
        Me.chkShowPassword.TabIndex = 11
        Me.chkShowPassword.Text = "Show"
        Me.chkShowPassword.UseVisualStyleBackColor = True
        '
        'cmdClearInput
        '
        Me.cmdClearInput.Location = New System.Drawing.Point(472, 41)
        Me.cmdClearInput.Name = "cmdClearInput"
        Me.cmdClearInput.Size = New System.Drawing.Size(100, 23)
        Me.cmdClearInput.TabIndex = 12
        Me.cmdClearInput.Text = "Clear Input"
        Me.cmdClearInput.UseVisualStyleBackColor = True
        '
        'cmdClearOutput
        '
        Me.cmdClearOutput.Location = New System.Drawing.Point(472, 199)
        Me.cmdClearOutput.Name = "cmdClearOutput"
        Me.cmdClearOutput.Size = New System.Drawing.Size(100, 23)
        Me.cmdClearOutput.TabIndex = 14
        Me.cmdClearOutput.Text = "Clear Output"
        Me.cmdClearOutput.UseVisualStyleBackColor = True
        '
        'cmdCopyOutput
        '
        Me.cmdCopyOutput.Location = New System.Drawing.Point(472, 228)
        Me.cmdCopyOutput.Name = "cmdCopyOutput"
        Me.cmdCopyOutput.Size = New System.Drawing.Size(98, 23)
        Me.cmdCopyOutput.TabIndex = 13
        Me.cmdCopyOutput.Text = "Copy Output"
        Me.cmdCopyOutput.UseVisualStyleBackColor = True
        '
        'cmdPasteInput
        '
        Me.cmdPasteInput.Location = New System.Drawing.Point(472, 99)
        Me.cmdPasteInput.Name = "cmdPasteInput"
        Me.cmdPasteInput.Size = New System.Drawing.Size(98, 23)
        Me.cmdPasteInput.TabIndex = 15
        Me.cmdPasteInput.Text = "Paste to Input"
        Me.cmdPasteInput.UseVisualStyleBackColor = True
        '
        'cmdCharacters
        '
        Me.cmdCharacters.Location = New System.Drawing.Point(417, 4)
        Me.cmdCharacters.Name = "cmdCharacters"
        Me.cmdCharacters.Size = New System.Drawing.Size(153, 28)
        Me.cmdCharacters.TabIndex = 16
        Me.cmdCharacters.Text = "Characters"
        Me.cmdCharacters.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCharacters.UseVisualStyleBackColor = True
        '
        'txtCharacters
        '
        Me.txtCharacters.Location = New System.Drawing.Point(484, 8)
        Me.txtCharacters.Name = "txtCharacters"
        Me.txtCharacters.Size = New System.Drawing.Size(82, 20)
        Me.txtCharacters.TabIndex = 17
        Me.txtCharacters.Text = "0 / 16000"
        '
        'cmdPassword
        '
        Me.cmdPassword.Location = New System.Drawing.Point(155, 4)
        Me.cmdPassword.Name = "cmdPassword"
        Me.cmdPassword.Size = New System.Drawing.Size(256, 28)
        Me.cmdPassword.TabIndex = 18
        Me.cmdPassword.Text = "Password"
        Me.cmdPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPassword.UseVisualStyleBackColor = True
        '
        'cmdExport
        '
        Me.cmdExport.Location = New System.Drawing.Point(472, 257)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(98, 35)
        Me.cmdExport.TabIndex = 19
        Me.cmdExport.Text = "Export to Desktop"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdAbout
        '
        Me.cmdAbout.Location = New System.Drawing.Point(472, 369)
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.Size = New System.Drawing.Size(98, 23)
        Me.cmdAbout.TabIndex = 20
        Me.cmdAbout.Text = "About"
        Me.cmdAbout.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(472, 341)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(98, 23)
        Me.cmdHelp.TabIndex = 21
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(472, 398)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(98, 23)
        Me.cmdExit.TabIndex = 22
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'frmMCrypt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdAbout)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.chkShowPassword)
        Me.Controls.Add(Me.txtPassWord)
        Me.Controls.Add(Me.cmdPassword)
        Me.Controls.Add(Me.txtCharacters)
        Me.Controls.Add(Me.cmdCharacters)
        Me.Controls.Add(Me.cmdPasteInput)
        Me.Controls.Add(Me.cmdClearOutput)
        Me.Controls.Add(Me.cmdCopyOutput)
        Me.Controls.Add(Me.cmdClearInput)
        Me.Controls.Add(Me.cmdCopyInput)
        Me.Controls.Add(Me.cmdProcess)
        Me.Controls.Add(Me.txtOutputString)
        Me.Controls.Add(Me.txtInputString)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMCrypt"
        Me.Text = "MCrypt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPassWord As TextBox
    Friend WithEvents cmdProcess As Button
    Friend WithEvents txtOutputString As TextBox
    Friend WithEvents txtInputString As TextBox
    Friend WithEvents cmdCopyInput As Button
    Friend WithEvents chkShowPassword As CheckBox
    Friend WithEvents cmdClearInput As Button
    Friend WithEvents cmdClearOutput As Button
    Friend WithEvents cmdCopyOutput As Button
    Friend WithEvents cmdPasteInput As Button
    Friend WithEvents cmdCharacters As Button
    Friend WithEvents txtCharacters As TextBox
    Friend WithEvents cmdPassword As Button
    Friend WithEvents cmdExport As Button
    Friend WithEvents cmdAbout As Button
    Friend WithEvents cmdHelp As Button
    Friend WithEvents cmdExit As Button
End Class
