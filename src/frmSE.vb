Public Class frmSE

    Private Sub frmSE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
        Me.Show()
    End Sub

    Public Sub Init()

        FormBorderStyle = Windows.Forms.FormBorderStyle.None

        Height = Magnet.pbExpandArea.Height
        Width = Magnet.pbExpandArea.Width + 1

        ' The picture's top row is clipped, and the window's bottom row and right column show the
        ' black back colour that Magnet sets.
        pic.Top = -1
        pic.Left = 0

        pic.Height = Magnet.pbExpandArea.Height
        pic.Width = Magnet.pbExpandArea.Width
        Me.DoubleBuffered = True
        Opacity = Magnet.Opacity - 0.01
    End Sub

End Class
