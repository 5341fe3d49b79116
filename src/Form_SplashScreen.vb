''' <summary>
''' The "Trial Version" splash that LicenceCheck shows while Form1 loads, fully transparent,
''' underneath. Closing it gives Form1 its opacity back.
''' </summary>
Public Class Form_SplashScreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_Trial As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button

    Public Sub New()
        Label_Trial = New System.Windows.Forms.Label With {.Text = "Trial Version", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Arial", 20, FontStyle.Bold)}
        Button_OK = New System.Windows.Forms.Button With {.Text = "OK", .Dock = DockStyle.Bottom}
        Controls.Add(Label_Trial)
        Controls.Add(Button_OK)
        Text = "Trial Version"
        ClientSize = New Size(320, 160)
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Close()
    End Sub

    Private Sub Form_SplashScreen_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Form1.Opacity = 1
    End Sub
End Class
