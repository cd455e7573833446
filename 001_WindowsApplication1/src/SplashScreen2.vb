''' <summary>
''' The splash screen that main shows while it works: a small form with the program's title.
''' </summary>
Public Class SplashScreen2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = My.Application.Info.Title
        Controls.Add(New System.Windows.Forms.Label With {.Text = Text, .Dock = System.Windows.Forms.DockStyle.Fill, .TextAlign = System.Drawing.ContentAlignment.MiddleCenter})
        Size = New System.Drawing.Size(300, 120)
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    End Sub
End Class
