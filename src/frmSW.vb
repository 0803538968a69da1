Public Class frmSW

    Private Sub frmSW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    Public Sub Init()

        FormBorderStyle = Windows.Forms.FormBorderStyle.None

        Height = Magnet.pbExpandArea.Height + 1
        Width = Magnet.pbExpandArea.Width + 1

        ' The left column and the extra bottom row show the black back colour that Magnet sets.
        pic.Top = 0
        pic.Left = 1

        pic.Height = Magnet.pbExpandArea.Height
        pic.Width = Magnet.pbExpandArea.Width

        Me.DoubleBuffered = True
        Opacity = Magnet.Opacity - 0.01
    End Sub

End Class
