Imports System.Windows.Forms

''' <summary>
''' The constructor only starts the program, so tests needing known settings click Defaults first.
''' </summary>
Public Class SettingsWindowTests

    Public Sub New()
        Start()
    End Sub

    <Fact>
    Public Sub StartShowsTheSettingsWindowAndTheFiveLensWindows()
        ' MainForm is not public on WindowsFormsApplicationBase, so reflection reads it to confirm
        ' Magnet is the main form.
        Dim shown = Run(Function() Forms.Magnet Is GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Global.zoomlens.My.MyProject.Application) AndAlso
                            Forms.Magnet.Visible AndAlso Forms.Magnet.Text = "Zoom Lens" AndAlso
                            Forms.frmNE.Visible AndAlso Forms.frmNW.Visible AndAlso Forms.frmSE.Visible AndAlso
                            Forms.frmSW.Visible AndAlso Forms.frmSEShim.Visible)
        Assert.True(shown)
    End Sub

    <Fact>
    Public Sub SizeButtonsStepBy16WithinBounds()
        Dim sizes = Run(Function()
                            Forms.Magnet.btnDefaults.PerformClick()
                            ' From the defaults of 256 wide and 128 high, Taller gives 144 and
                            ' Narrower gives 240. The lens windows stay one pixel larger, at 145
                            ' by 241.
                            Forms.Magnet.btnTaller.PerformClick()
                            Forms.Magnet.btnNarrower.PerformClick()
                            Dim grown = {Forms.Magnet.cbZoomArea.Text, Forms.Magnet.cbZoomWidth.Text, Forms.frmNE.Height, Forms.frmNE.Width}
                            ' At 32, Shorter leaves the height unchanged, so 32 is the lower
                            ' bound.
                            Forms.Magnet.cbZoomArea.Text = "32"
                            Forms.Magnet.btnShorter.PerformClick()
                            Return grown.Concat({Forms.Magnet.cbZoomArea.Text}).ToArray()
                        End Function)
        Assert.Equal(New Object() {"144", "240", 145, 241, "32"}, sizes)
    End Sub

    <Fact>
    Public Sub ZoomShowsItsFactorAndCapturesLensSizeOverZoom()
        Dim zoomed = Run(Function()
                             Forms.Magnet.btnDefaults.PerformClick()
                             ' A slider value of 30 reads as 3x. The capture box is the lens size
                             ' over the zoom, rounded: 256 / 3 = 85.3 gives 85, and 128 / 3 = 42.7
                             ' gives 43.
                             Slide(Forms.Magnet.tbMagnifyby, 30)
                             Return {Forms.Magnet.lblMagnifyby.Text, Forms.Magnet.pbZoomArea.Width, Forms.Magnet.pbZoomArea.Height}
                         End Function)
        Assert.Equal(New Object() {"3x", 85, 43}, zoomed)
    End Sub

    <Fact>
    Public Sub MaximumOpacityGoesToTheLensWindows()
        Dim opacity = Run(Function()
                              Forms.Magnet.btnDefaults.PerformClick()
                              ' 60 shows as 60%, and every lens window, the shim too, gets 0.59,
                              ' one hundredth under the slider value.
                              Slide(Forms.Magnet.tbOpacity, 60)
                              Return {Forms.Magnet.lblOpacity.Text, Forms.frmNE.Opacity, Forms.frmSEShim.Opacity}
                          End Function)
        Assert.Equal("60%", opacity(0))
        Assert.Equal(0.59, opacity(1), 3)
        Assert.Equal(0.59, opacity(2), 3)
    End Sub

    <Fact>
    Public Sub DefaultsBringBackEveryOption()
        Dim restored = Run(Function()
                               ' A size button, a check box, a text box and both sliders all
                               ' change before Defaults.
                               Forms.Magnet.btnTaller.PerformClick()
                               Forms.Magnet.cbAutofade.Checked = False
                               Forms.Magnet.tbRefreshMS.Text = "40"
                               Slide(Forms.Magnet.tbMagnifyby, 50)
                               Slide(Forms.Magnet.tbOpacity, 60)
                               Forms.Magnet.btnDefaults.PerformClick()
                               Return {Forms.Magnet.cbZoomWidth.Text, Forms.Magnet.cbZoomArea.Text, Forms.Magnet.cbAutofade.Checked,
                                       Forms.Magnet.tbRefreshMS.Text, Forms.Magnet.lblMagnifyby.Text, Forms.Magnet.lblOpacity.Text,
                                       Forms.frmNE.Width, Forms.frmNE.Height, Forms.Magnet.pbZoomArea.Width}
                           End Function)
        ' Defaults give a 256 by 128 lens in 257 by 129 windows, 2x zoom and so a 128-wide capture
        ' box, refresh 25, autofade on and full opacity.
        Assert.Equal(New Object() {"256", "128", True, "25", "2x", "100%", 257, 129, 128}, restored)
    End Sub

    <Fact>
    Public Sub SettingsComeBackAfterTheWindowIsClosed()
        Run(Sub()
                Forms.Magnet.btnDefaults.PerformClick()
                ' Two Taller clicks from 128 make 160, so the window read back is 161 high.
                Forms.Magnet.btnTaller.PerformClick()
                Forms.Magnet.btnTaller.PerformClick()
                Forms.Magnet.cbUpdateifNoMotion.Checked = True
                ' Value is set with no Scroll, so a 3x label after the restart comes from the
                ' value read back.
                Forms.Magnet.tbMagnifyby.Value = 30
                ' Boxes left empty must not keep the rest from being saved.
                Forms.Magnet.tbFadeMovementThreshold.Text = ""
                Forms.Magnet.tbRefreshMS.Text = ""
            End Sub)
        [Stop]()
        Start()
        Dim kept = Run(Function() {Forms.Magnet.cbZoomArea.Text, Forms.Magnet.cbUpdateifNoMotion.Checked,
                                   Forms.Magnet.lblMagnifyby.Text, Forms.frmNE.Height})
        ' Defaults come back before the assert, so a failure leaves no taller lens for later
        ' tests.
        Run(Sub() Forms.Magnet.btnDefaults.PerformClick())
        Assert.Equal(New Object() {"160", True, "3x", 161}, kept)
    End Sub

    <Fact>
    Public Sub HomepageClickRaisesNothing()
        ' The test passes if the handler, given the first link, lets no exception escape Invoke.
        Run(Sub() CallPrivate(Forms.Magnet.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Forms.Magnet.LinkLabel1.Links(0))))
    End Sub
End Class
