Imports System.Windows.Forms

''' <summary>
''' Each test drives the program through Run on its UI thread and calls the update handler directly,
''' so one Tick is one lens update and no test waits on the timer.
''' </summary>
Public Class LensTests
    ' The pointer rests here, away from the settings window, on the line between red and blue.
    Private Shared ReadOnly Pointer As New Point(800, 600)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test here starts with the program
    ''' running, its settings at their defaults and the lens updated at Pointer.
    ''' </summary>
    Public Sub New()
        Start()
        Run(Sub()
                Forms.Magnet.btnDefaults.PerformClick()
                Cursor.Position = Pointer
                Tick()
            End Sub)
    End Sub

    ''' <summary>
    ''' There is no sender. The handler touches the program's forms, so Tick is called only inside
    ''' Run.
    ''' </summary>
    Private Shared Sub Tick()
        Forms.Magnet.tmrUpdate_Tick(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The mask drops alpha, so Color.Lime compares as &amp;HFF00, red as &amp;HFF0000 and blue as
    ''' &amp;HFF.
    ''' </summary>
    Private Shared Function PixelColor(picture As PictureBox, x As Integer, y As Integer) As Integer
        Return CType(picture.BackgroundImage, Bitmap).GetPixel(x, y).ToArgb() And &HFFFFFF
    End Function

    <Fact>
    Public Sub LensShowsTheFourQuadrantsAroundThePointerMagnified()
        ' Green above, red to the west and blue to the east of the pointer. The lens, over it all,
        ' must not see itself: if it did, the top rows of the north captures would not be green.
        ' With no window manager to keep the topmost lens above, it is raised over the picture by hand.
        Dim picture = Run(Function()
                              ' The form spans (600, 500) to (1000, 700). Lime covers its top 68
                              ' rows, down to screen row 568, and blue fills the lower right from
                              ' x 800. At the pointer (800, 600), columns left of 800 are red,
                              ' columns from 800 are blue, and green lies 32 rows up.
                              Dim shown As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual,
                                                          .Bounds = New Rectangle(Pointer.X - 200, Pointer.Y - 100, 400, 200), .BackColor = Color.Red}
                              shown.Controls.Add(New Panel With {.Bounds = New Rectangle(200, 68, 200, 132), .BackColor = Color.Blue})
                              shown.Controls.Add(New Panel With {.Bounds = New Rectangle(0, 0, 400, 68), .BackColor = Color.Lime})
                              shown.Show()
                              For Each lens As Form In {Forms.frmNE, Forms.frmNW, Forms.frmSW, Forms.frmSE, Forms.frmSEShim}
                                  lens.BringToFront()
                              Next
                              Return shown
                          End Function)
        Try
            ' Captures arrive over several ticks and turns of the message loop, so the check
            ' repeats with a fresh Tick. It stops when every quadrant shows its colour, or fails
            ' after ten seconds.
            Eventually(Function() Run(Function()
                                          Tick()
                                          Return PixelColor(Forms.frmNW.pic, 64, 0) = &HFF00 AndAlso PixelColor(Forms.frmNE.pic, 64, 0) = &HFF00 AndAlso
                                              PixelColor(Forms.frmNW.pic, 64, 63) = &HFF0000 AndAlso PixelColor(Forms.frmSW.pic, 64, 0) = &HFF0000 AndAlso
                                              PixelColor(Forms.frmNE.pic, 64, 63) = &HFF AndAlso PixelColor(Forms.frmSE.pic, 64, 0) = &HFF
                                      End Function))
            Dim places = Run(Function() {Forms.frmNW.Location, Forms.frmNE.Location, Forms.frmSW.Location, Forms.frmSE.Location, Forms.frmSEShim.Location})
            ' The default lens window is 257 by 129, so NW ends at the pointer: 800 - 257 = 543
            ' and 600 - 129 = 471. NE starts at x 800 and SW at y 600, while SE and its shim sit
            ' one pixel lower or further right.
            Assert.Equal({New Point(543, 471), New Point(800, 471), New Point(543, 600), New Point(800, 601), New Point(801, 600)}, places)
        Finally
            ' Closing in Finally keeps a failed check from leaving the coloured form on screen for
            ' later tests.
            Run(Sub() picture.Close())
        End Try
    End Sub

    <Fact>
    Public Sub CornerPutsTheLensAwayAndTakesItOutOncePerVisit()
        ' The first tick at Point.Empty hides the lens. The second, with the pointer still there,
        ' must not show it again.
        Dim shown = Run(Function()
                            Cursor.Position = Point.Empty
                            Tick()
                            Tick()
                            Dim away = Forms.frmNE.Visible Or Forms.frmSW.Visible
                            ' Leaving the corner keeps the lens hidden, and the next visit brings
                            ' it back.
                            Cursor.Position = Pointer
                            Tick()
                            Dim stillAway = Forms.frmNE.Visible
                            Cursor.Position = Point.Empty
                            Tick()
                            Return {away, stillAway, Forms.frmNE.Visible And Forms.frmSW.Visible}
                        End Function)
        ' The pointer goes back before the assert, so a failure still leaves it away from the
        ' corner.
        Run(Sub() Cursor.Position = Pointer)
        Assert.Equal({False, False, True}, shown)
    End Sub

    <Fact>
    Public Sub MovingMoreThanTheThresholdFadesTheLensUntilThePointerRests()
        Eventually(Function() Run(Function() Math.Abs(Forms.frmSW.Opacity - 0.99) < 0.001))
        Dim opacities = Run(Function()
                                ' A 15-pixel move stays within the default threshold, so opacity
                                ' stays at 0.99.
                                Cursor.Position = Pointer + New Size(15, 0)
                                Tick()
                                Dim withinThreshold = Forms.frmNW.Opacity
                                ' A 40-pixel move goes past the threshold and fades the lens to
                                ' 0.25.
                                Cursor.Position = Pointer + New Size(15, 40)
                                Tick()
                                Dim faded = Forms.frmSEShim.Opacity
                                ' The handler is private, so reflection calls it. One unfade tick
                                ' raises the opacity from 0.25 to 0.3.
                                CallPrivate(Forms.Magnet, "tmrUnFade_Tick", Nothing, EventArgs.Empty)
                                Dim unfaded = Forms.frmNE.Opacity
                                ' An empty box is a threshold of 0: a move of one pixel fades.
                                Forms.Magnet.tbFadeMovementThreshold.Text = ""
                                Cursor.Position = Pointer + New Size(15, 41)
                                Tick()
                                Return {withinThreshold, faded, unfaded, Forms.frmSW.Opacity}
                            End Function)
        Assert.Equal(0.99, opacities(0), 3)
        Assert.Equal(0.25, opacities(1), 3)
        Assert.Equal(0.3, opacities(2), 3)
        Assert.Equal(0.25, opacities(3), 3)
        ' Waiting for the unfade timer to restore 0.99 leaves the next test unfaded.
        Eventually(Function() Run(Function() Math.Abs(Forms.frmSW.Opacity - 0.99) < 0.001))
    End Sub

    <Fact>
    Public Sub SlowUpdatesSkipTicksWhileThePointerRests()
        Dim places = Run(Function()
                             ' With this option on and Tag at 9, the first tick leaves the moved
                             ' window where it is. The second tick returns it to (800, 471).
                             Forms.Magnet.cbUpdateifNoMotion.Checked = True
                             Forms.Magnet.tmrUpdate.Tag = 9
                             Forms.frmNE.Location = Point.Empty
                             Tick()
                             Dim skipped = Forms.frmNE.Location
                             Tick()
                             Forms.Magnet.cbUpdateifNoMotion.Checked = False
                             Return {skipped, Forms.frmNE.Location}
                         End Function)
        Assert.Equal({Point.Empty, New Point(800, 471)}, places)
    End Sub

    <Fact>
    Public Sub UpdateIntervalFollowsTheRefreshBoxUnlessEmptyOrZero()
        ' A typed 40 becomes the interval, while an empty box and then 0 each leave it at 40.
        Dim intervals = Run(Function()
                                Forms.Magnet.tbRefreshMS.Text = "40"
                                Tick()
                                Dim typed = Forms.Magnet.tmrUpdate.Interval
                                Forms.Magnet.tbRefreshMS.Text = ""
                                Tick()
                                Dim empty = Forms.Magnet.tmrUpdate.Interval
                                Forms.Magnet.tbRefreshMS.Text = "0"
                                Tick()
                                Return {typed, empty, Forms.Magnet.tmrUpdate.Interval}
                            End Function)
        Assert.Equal({40, 40, 40}, intervals)
    End Sub
End Class
