Public Class Form2

    ''' <summary>
    ''' The lock screen takes Form1's options each time it is shown, and publishes the dog's nose for
    ''' the mouse hook while it is shown and "Enable with click on dog-nose" is checked.
    ''' </summary>
    Private Sub Form2_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        NoseArea = Rectangle.Empty
        If Visible = False Then Exit Sub

        If Form1.chk_CoverEntireScreen.Checked = True Then
            FormBorderStyle = FormBorderStyle.None
            Bounds = Screen.PrimaryScreen.Bounds
        Else
            FormBorderStyle = FormBorderStyle.FixedSingle
            ClientSize = pic_Dog.Size
            CenterToScreen()
        End If
        pic_Dog.Location = New Point((ClientSize.Width - pic_Dog.Width) \ 2, (ClientSize.Height - pic_Dog.Height) \ 2)

        lbl_Reminder.Visible = Form1.chk_ShowPasswords.Checked
        lbl_Reminder.Text = "Password: " & Form1.txt_Password.Text & "    Mouse sequence: " & Form1.txt_MouseSequence.Text

        If Form1.chk_EnableNose.Checked = True Then
            NoseArea = pic_Nose.RectangleToScreen(pic_Nose.ClientRectangle)
        End If
    End Sub

End Class
