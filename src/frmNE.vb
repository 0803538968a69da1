Public Class frmNE

    Private Sub frmNE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
        Me.Show()
    End Sub

    Public Sub Init()

        FormBorderStyle = Windows.Forms.FormBorderStyle.None

        Height = Magnet.pbExpandArea.Height + 1
        Width = Magnet.pbExpandArea.Width + 1

        ' The uncovered top row and right column show the black back colour that Magnet sets.
        pic.Top = 1
        pic.Left = 0

        pic.Height = Magnet.pbExpandArea.Height
        pic.Width = Magnet.pbExpandArea.Width

        Me.DoubleBuffered = True
        ' 0.01 under the settings window's opacity, e.g. 1.0 gives 0.99.
        Opacity = Magnet.Opacity - 0.01
    End Sub

End Class
