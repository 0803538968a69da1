Public Class frmNW

    Private Sub frmNW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
        Me.Show()
    End Sub

    Public Sub Init()

        FormBorderStyle = Windows.Forms.FormBorderStyle.None

        ' One pixel over the area each way, e.g. 256x128 gives 257x129.
        Height = Magnet.pbExpandArea.Height + 1
        Width = Magnet.pbExpandArea.Width + 1

        ' The top row and left column show the black back colour that Magnet sets.
        pic.Top = 1
        pic.Left = 1

        pic.Height = Magnet.pbExpandArea.Height
        pic.Width = Magnet.pbExpandArea.Width

        Me.DoubleBuffered = True
        Opacity = Magnet.Opacity - 0.01
    End Sub

End Class
