<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.pic_Dog = New System.Windows.Forms.PictureBox()
        Me.pic_Nose = New System.Windows.Forms.PictureBox()
        Me.lbl_Reminder = New System.Windows.Forms.Label()
        CType(Me.pic_Dog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Nose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pic_Dog.SuspendLayout()
        Me.SuspendLayout()
        '
        'pic_Dog
        '
        Me.pic_Dog.Controls.Add(Me.pic_Nose)
        Me.pic_Dog.Controls.Add(Me.lbl_Reminder)
        Me.pic_Dog.Image = Global.FennoVan.My.Resources.Resources.Dog
        Me.pic_Dog.Location = New System.Drawing.Point(0, 0)
        Me.pic_Dog.Name = "pic_Dog"
        Me.pic_Dog.Size = New System.Drawing.Size(400, 300)
        Me.pic_Dog.TabIndex = 0
        Me.pic_Dog.TabStop = False
        '
        'pic_Nose
        '
        Me.pic_Nose.BackColor = System.Drawing.Color.Black
        Me.pic_Nose.Location = New System.Drawing.Point(185, 120)
        Me.pic_Nose.Name = "pic_Nose"
        Me.pic_Nose.Size = New System.Drawing.Size(30, 20)
        Me.pic_Nose.TabIndex = 1
        Me.pic_Nose.TabStop = False
        '
        'lbl_Reminder
        '
        Me.lbl_Reminder.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl_Reminder.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Reminder.ForeColor = System.Drawing.Color.Black
        Me.lbl_Reminder.Location = New System.Drawing.Point(0, 274)
        Me.lbl_Reminder.Name = "lbl_Reminder"
        Me.lbl_Reminder.Size = New System.Drawing.Size(400, 26)
        Me.lbl_Reminder.TabIndex = 2
        Me.lbl_Reminder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.ControlBox = False
        Me.Controls.Add(Me.pic_Dog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pribevel WatchDog"
        Me.TopMost = True
        CType(Me.pic_Dog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Nose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pic_Dog.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pic_Dog As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Nose As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Reminder As System.Windows.Forms.Label

End Class
