<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form sovrascrive il metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.txt_Password = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_CountdownShow = New System.Windows.Forms.Label()
        Me.btn_ClearIconCache = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chk_StartAutomatically = New System.Windows.Forms.CheckBox()
        Me.btn_OpenStartupFolder = New System.Windows.Forms.Button()
        Me.chk_EnableNose = New System.Windows.Forms.CheckBox()
        Me.chk_ShowPasswords = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_CoverEntireScreen = New System.Windows.Forms.CheckBox()
        Me.lbl_Seconds = New System.Windows.Forms.Label()
        Me.txt_CountTime = New System.Windows.Forms.TextBox()
        Me.lbl_CountDown = New System.Windows.Forms.Label()
        Me.lbl_MouseSequence = New System.Windows.Forms.Label()
        Me.txt_MouseSequence = New System.Windows.Forms.TextBox()
        Me.lbl_Password = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_NoMessages = New System.Windows.Forms.CheckBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_Password
        '
        Me.txt_Password.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Password.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Password.Location = New System.Drawing.Point(140, 27)
        Me.txt_Password.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Password.MaxLength = 9
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.Size = New System.Drawing.Size(107, 26)
        Me.txt_Password.TabIndex = 3
        Me.txt_Password.Text = "PASS"
        '
        'lbl_CountdownShow
        '
        Me.lbl_CountdownShow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_CountdownShow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CountdownShow.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CountdownShow.ForeColor = System.Drawing.Color.Black
        Me.lbl_CountdownShow.Location = New System.Drawing.Point(186, 33)
        Me.lbl_CountdownShow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_CountdownShow.Name = "lbl_CountdownShow"
        Me.lbl_CountdownShow.Size = New System.Drawing.Size(60, 26)
        Me.lbl_CountdownShow.TabIndex = 4
        Me.lbl_CountdownShow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_ClearIconCache
        '
        Me.btn_ClearIconCache.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ClearIconCache.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_ClearIconCache.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_ClearIconCache.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_ClearIconCache.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ClearIconCache.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClearIconCache.ForeColor = System.Drawing.Color.Black
        Me.btn_ClearIconCache.Location = New System.Drawing.Point(12, 129)
        Me.btn_ClearIconCache.Name = "btn_ClearIconCache"
        Me.btn_ClearIconCache.Size = New System.Drawing.Size(234, 33)
        Me.btn_ClearIconCache.TabIndex = 5
        Me.btn_ClearIconCache.Text = "Clear icon cache"
        Me.btn_ClearIconCache.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chk_NoMessages)
        Me.GroupBox3.Controls.Add(Me.chk_StartAutomatically)
        Me.GroupBox3.Controls.Add(Me.btn_OpenStartupFolder)
        Me.GroupBox3.Controls.Add(Me.btn_ClearIconCache)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox3.Location = New System.Drawing.Point(539, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(255, 177)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Mixed Utils"
        '
        'chk_StartAutomatically
        '
        Me.chk_StartAutomatically.AutoSize = True
        Me.chk_StartAutomatically.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_StartAutomatically.ForeColor = System.Drawing.Color.Black
        Me.chk_StartAutomatically.Location = New System.Drawing.Point(16, 57)
        Me.chk_StartAutomatically.Name = "chk_StartAutomatically"
        Me.chk_StartAutomatically.Size = New System.Drawing.Size(213, 22)
        Me.chk_StartAutomatically.TabIndex = 7
        Me.chk_StartAutomatically.Text = "Start automatically at logon"
        Me.chk_StartAutomatically.UseVisualStyleBackColor = True
        '
        'btn_OpenStartupFolder
        '
        Me.btn_OpenStartupFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OpenStartupFolder.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_OpenStartupFolder.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_OpenStartupFolder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_OpenStartupFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_OpenStartupFolder.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OpenStartupFolder.ForeColor = System.Drawing.Color.Black
        Me.btn_OpenStartupFolder.Location = New System.Drawing.Point(12, 88)
        Me.btn_OpenStartupFolder.Name = "btn_OpenStartupFolder"
        Me.btn_OpenStartupFolder.Size = New System.Drawing.Size(234, 33)
        Me.btn_OpenStartupFolder.TabIndex = 6
        Me.btn_OpenStartupFolder.Text = "Open Startup Folder"
        Me.btn_OpenStartupFolder.UseVisualStyleBackColor = True
        '
        'chk_EnableNose
        '
        Me.chk_EnableNose.AutoSize = True
        Me.chk_EnableNose.Checked = True
        Me.chk_EnableNose.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_EnableNose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_EnableNose.ForeColor = System.Drawing.Color.Black
        Me.chk_EnableNose.Location = New System.Drawing.Point(12, 112)
        Me.chk_EnableNose.Name = "chk_EnableNose"
        Me.chk_EnableNose.Size = New System.Drawing.Size(233, 22)
        Me.chk_EnableNose.TabIndex = 9
        Me.chk_EnableNose.Text = "Enable with click on dog-nose"
        Me.chk_EnableNose.UseVisualStyleBackColor = True
        '
        'chk_ShowPasswords
        '
        Me.chk_ShowPasswords.AutoSize = True
        Me.chk_ShowPasswords.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_ShowPasswords.ForeColor = System.Drawing.Color.Black
        Me.chk_ShowPasswords.Location = New System.Drawing.Point(10, 112)
        Me.chk_ShowPasswords.Name = "chk_ShowPasswords"
        Me.chk_ShowPasswords.Size = New System.Drawing.Size(222, 22)
        Me.chk_ShowPasswords.TabIndex = 8
        Me.chk_ShowPasswords.Text = "Show passwords (reminder)"
        Me.chk_ShowPasswords.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_CoverEntireScreen)
        Me.GroupBox1.Controls.Add(Me.lbl_Seconds)
        Me.GroupBox1.Controls.Add(Me.txt_CountTime)
        Me.GroupBox1.Controls.Add(Me.chk_ShowPasswords)
        Me.GroupBox1.Controls.Add(Me.lbl_CountDown)
        Me.GroupBox1.Controls.Add(Me.lbl_CountdownShow)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox1.Location = New System.Drawing.Point(9, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 177)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Disable Keys and Mouse"
        '
        'chk_CoverEntireScreen
        '
        Me.chk_CoverEntireScreen.AutoSize = True
        Me.chk_CoverEntireScreen.Checked = True
        Me.chk_CoverEntireScreen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_CoverEntireScreen.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_CoverEntireScreen.ForeColor = System.Drawing.Color.Black
        Me.chk_CoverEntireScreen.Location = New System.Drawing.Point(10, 144)
        Me.chk_CoverEntireScreen.Name = "chk_CoverEntireScreen"
        Me.chk_CoverEntireScreen.Size = New System.Drawing.Size(163, 22)
        Me.chk_CoverEntireScreen.TabIndex = 9
        Me.chk_CoverEntireScreen.Text = "Cover entire screen"
        Me.chk_CoverEntireScreen.UseVisualStyleBackColor = True
        '
        'lbl_Seconds
        '
        Me.lbl_Seconds.AutoSize = True
        Me.lbl_Seconds.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Seconds.ForeColor = System.Drawing.Color.Black
        Me.lbl_Seconds.Location = New System.Drawing.Point(7, 76)
        Me.lbl_Seconds.Name = "lbl_Seconds"
        Me.lbl_Seconds.Size = New System.Drawing.Size(159, 18)
        Me.lbl_Seconds.TabIndex = 8
        Me.lbl_Seconds.Text = "Countdown time (sec)"
        '
        'txt_CountTime
        '
        Me.txt_CountTime.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CountTime.Location = New System.Drawing.Point(186, 73)
        Me.txt_CountTime.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_CountTime.MaxLength = 3
        Me.txt_CountTime.Name = "txt_CountTime"
        Me.txt_CountTime.Size = New System.Drawing.Size(60, 26)
        Me.txt_CountTime.TabIndex = 7
        Me.txt_CountTime.Text = "60"
        Me.txt_CountTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_CountDown
        '
        Me.lbl_CountDown.AutoSize = True
        Me.lbl_CountDown.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CountDown.ForeColor = System.Drawing.Color.Black
        Me.lbl_CountDown.Location = New System.Drawing.Point(7, 37)
        Me.lbl_CountDown.Name = "lbl_CountDown"
        Me.lbl_CountDown.Size = New System.Drawing.Size(86, 18)
        Me.lbl_CountDown.TabIndex = 5
        Me.lbl_CountDown.Text = "Countdown"
        '
        'lbl_MouseSequence
        '
        Me.lbl_MouseSequence.AutoSize = True
        Me.lbl_MouseSequence.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MouseSequence.ForeColor = System.Drawing.Color.Black
        Me.lbl_MouseSequence.Location = New System.Drawing.Point(9, 71)
        Me.lbl_MouseSequence.Name = "lbl_MouseSequence"
        Me.lbl_MouseSequence.Size = New System.Drawing.Size(127, 18)
        Me.lbl_MouseSequence.TabIndex = 10
        Me.lbl_MouseSequence.Text = "Mouse sequence"
        '
        'txt_MouseSequence
        '
        Me.txt_MouseSequence.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_MouseSequence.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_MouseSequence.Location = New System.Drawing.Point(140, 68)
        Me.txt_MouseSequence.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_MouseSequence.MaxLength = 9
        Me.txt_MouseSequence.Name = "txt_MouseSequence"
        Me.txt_MouseSequence.Size = New System.Drawing.Size(107, 26)
        Me.txt_MouseSequence.TabIndex = 9
        Me.txt_MouseSequence.Text = "LLR"
        '
        'lbl_Password
        '
        Me.lbl_Password.AutoSize = True
        Me.lbl_Password.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Password.ForeColor = System.Drawing.Color.Black
        Me.lbl_Password.Location = New System.Drawing.Point(9, 30)
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.Size = New System.Drawing.Size(78, 18)
        Me.lbl_Password.TabIndex = 6
        Me.lbl_Password.Text = "Password"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chk_EnableNose)
        Me.GroupBox2.Controls.Add(Me.lbl_MouseSequence)
        Me.GroupBox2.Controls.Add(Me.txt_MouseSequence)
        Me.GroupBox2.Controls.Add(Me.txt_Password)
        Me.GroupBox2.Controls.Add(Me.lbl_Password)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkBlue
        Me.GroupBox2.Location = New System.Drawing.Point(274, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(255, 177)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Enable methods"
        '
        'chk_NoMessages
        '
        Me.chk_NoMessages.AutoSize = True
        Me.chk_NoMessages.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_NoMessages.ForeColor = System.Drawing.Color.Black
        Me.chk_NoMessages.Location = New System.Drawing.Point(16, 26)
        Me.chk_NoMessages.Name = "chk_NoMessages"
        Me.chk_NoMessages.Size = New System.Drawing.Size(190, 22)
        Me.chk_NoMessages.TabIndex = 8
        Me.chk_NoMessages.Text = "Do not show messages"
        Me.chk_NoMessages.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(802, 191)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(808, 220)
        Me.Name = "Form1"
        Me.Opacity = 0R
        Me.ShowInTaskbar = False
        Me.Text = "Form1"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_Password As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbl_CountdownShow As System.Windows.Forms.Label
    Friend WithEvents btn_ClearIconCache As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_OpenStartupFolder As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_StartAutomatically As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_CountDown As System.Windows.Forms.Label
    Friend WithEvents lbl_Password As System.Windows.Forms.Label
    Friend WithEvents lbl_Seconds As System.Windows.Forms.Label
    Friend WithEvents txt_CountTime As System.Windows.Forms.TextBox
    Friend WithEvents lbl_MouseSequence As System.Windows.Forms.Label
    Friend WithEvents txt_MouseSequence As System.Windows.Forms.TextBox
    Friend WithEvents chk_ShowPasswords As System.Windows.Forms.CheckBox
    Friend WithEvents chk_EnableNose As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_CoverEntireScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NoMessages As System.Windows.Forms.CheckBox

End Class
