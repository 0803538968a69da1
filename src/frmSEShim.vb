''' <summary>
''' Makes a borderless strip one pixel high and as wide as Magnet's pbExpandArea, showing its
''' picture's top row shifted left, at just under Magnet's opacity.
''' </summary>
Public Class frmSEShim

    Private Sub frmSEShim_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
        Me.Show()
    End Sub

    Public Sub Init()

        FormBorderStyle = Windows.Forms.FormBorderStyle.None

        Height = 1
        Width = Magnet.pbExpandArea.Width

        pic.Top = 0
        ' Minus one clips the picture's first column, so its last column ends one pixel short and
        ' the window's rightmost column stays uncovered.
        pic.Left = -1

        pic.Height = Magnet.pbExpandArea.Height
        pic.Width = Magnet.pbExpandArea.Width

        Me.DoubleBuffered = True
        Opacity = Magnet.Opacity - 0.01
    End Sub

End Class
