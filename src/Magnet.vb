Imports System.Drawing.Imaging

Public Class Magnet

    ''' <summary>
    ''' This raster operation copies source pixels to the destination unchanged.
    ''' </summary>
    Public Const SRCCOPY = &HCC0020

    Private old_x As Integer 'used for checking movement threshold
    Private old_y As Integer

    Private MagnifierON As Boolean 'is the program enabled?
    Private NotInCorner As Boolean 'the state held until the mouse leaves the corner it just entered

    Private nwBMP As Bitmap
    Private neBMP As Bitmap
    Private seBMP As Bitmap
    Private swBMP As Bitmap

    Private Structure POINTAPI
        Dim x As Long
        Dim y As Long
    End Structure

    Private Declare Function GetCursorPos Lib "user32" (ByVal lpPoint As POINTAPI) As Long
    Private Declare Function StretchBlt Lib "gdi32" (ByVal hDC As Long, ByVal x As Long, ByVal Y As Long, ByVal nWidth As Long, ByVal nHeight As Long, ByVal hSrcDC As Long, ByVal xSrc As Long, ByVal Ysrc As Long, ByVal nSrcWidth As Long, ByVal nSrcHeight As Long, ByVal dwRop As Long) As Long

    Public Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As IntPtr, ByVal x As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer
    Public Declare Function GetWindowDC Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
    Public Declare Function ReleaseDC Lib "user32" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer

    'reset settings to default
    Private Sub default_settings()
        cbUpdateifNoMotion.Checked = False
        cbPutAwayBehavior.Checked = True
        cbAutofade.Checked = True
        tbFadeMovementThreshold.Text = 15
        tbRefreshMS.Text = 25
        tbOpacity.Value = 100
        tbMagnifyby.Value = 20
        cbZoomWidth.Text = 256
        cbZoomArea.Text = 128
    End Sub

    Private Sub save_settings()

        My.Settings.slow_updates = cbUpdateifNoMotion.Checked
        My.Settings.hide_in_corner = cbPutAwayBehavior.Checked
        My.Settings.fade = cbAutofade.Checked
        My.Settings.fade_px = Val(tbFadeMovementThreshold.Text)
        My.Settings.refresh_speed = Val(tbRefreshMS.Text)
        My.Settings.opacity = tbOpacity.Value
        My.Settings.zoom = tbMagnifyby.Value
        My.Settings.width = cbZoomWidth.Text
        My.Settings.height = cbZoomArea.Text
        My.Settings.Save()

    End Sub

    Private Sub load_settings()
        cbUpdateifNoMotion.Checked = My.Settings.slow_updates
        cbPutAwayBehavior.Checked = My.Settings.hide_in_corner
        cbAutofade.Checked = My.Settings.fade
        tbFadeMovementThreshold.Text = My.Settings.fade_px
        tbRefreshMS.Text = My.Settings.refresh_speed
        tbOpacity.Value = My.Settings.opacity
        tbMagnifyby.Value = My.Settings.zoom
        cbZoomWidth.Text = My.Settings.width
        cbZoomArea.Text = My.Settings.height
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pct As Integer
        Dim newX As Integer
        Dim LBL_WIDTH As Integer = 17
        MagnifierON = True
        NotInCorner = True

        My.Settings.Reload()
        load_settings()


        'center opacity label over trackbar value
        lblOpacity.Text = tbOpacity.Value & "%"
        ' This places the label along the track in proportion to the value. Twice LBL_WIDTH is
        ' reserved for the label's own width. For example, the zoom label below gets pct 11 at zoom
        ' 20, so newX = 6 + 166*11/100, which is about 24.
        pct = 100 * (tbOpacity.Value - tbOpacity.Minimum) / (tbOpacity.Maximum - tbOpacity.Minimum)
        newX = tbOpacity.Left + (tbOpacity.Width - (LBL_WIDTH * 2)) * pct / 100
        lblOpacity.Left = newX
        lblOpacity.Top = tbOpacity.Top - lblOpacity.Height + 5

        'center magnifyby label over trackbar value
        lblMagnifyby.Text = (tbMagnifyby.Value / 10) & "x"
        pct = 100 * (tbMagnifyby.Value - tbMagnifyby.Minimum) / (tbMagnifyby.Maximum - tbMagnifyby.Minimum)
        newX = tbMagnifyby.Left + (tbMagnifyby.Width - (LBL_WIDTH * 2)) * pct / 100
        lblMagnifyby.Left = newX
        lblMagnifyby.Top = tbMagnifyby.Top - lblMagnifyby.Height + 5

        ' This must run before CreateBitmap's first use, because it allocates the bitmaps
        ' CreateBitmap draws into.
        resize_magnifier()

        ' A black back color fills any part of a corner window that its picture does not cover.
        frmNE.pic.Visible = True
        frmNE.BackColor = Color.Black
        frmNW.pic.Visible = True
        frmNW.BackColor = Color.Black
        frmSE.pic.Visible = True
        frmSE.BackColor = Color.Black
        frmSW.pic.Visible = True
        frmSW.BackColor = Color.Black
        frmSEShim.pic.Visible = True
        frmSEShim.BackColor = Color.Black

        'show the windows
        frmNE.Show()
        frmSW.Show()
        frmNW.Show()
        frmSE.Show()
        frmSEShim.Show()

    End Sub

    Private Sub UpdateImage()


        Dim w As Integer
        Dim h As Integer 'width and height

        Dim mousex As Integer 'curser position
        mousex = Windows.Forms.Cursor.Position.X
        Dim mousey As Integer
        mousey = Windows.Forms.Cursor.Position.Y

        ' Any coordinate above 0 counts as leaving the corner. This re-arms the toggle so that
        ' each visit to (0,0) flips the magnifier only once.
        If (mousex > 0) Or (mousey > 0) Then
            NotInCorner = True
        End If

        'corner activate behavior
        If mousex = 0 And mousey = 0 Then
            If (NotInCorner) And (cbPutAwayBehavior.Checked = True) Then
                If MagnifierON = True Then
                    MagnifierON = False
                Else
                    MagnifierON = True
                End If
                NotInCorner = False
            End If

        End If

        If MagnifierON = False Then
            frmNE.Hide()
            frmNW.Hide()
            frmSW.Hide()
            frmSE.Hide()
            frmSEShim.Hide()
        Else
            frmNE.Show()
            frmNW.Show()
            frmSW.Show()
            frmSE.Show()
            frmSEShim.Show()
        End If

        'if movement was greater than the fade threshold, allow fade code to run
        If cbAutofade.Checked Then
            Dim Temp_Opacity As Integer
            Temp_Opacity = 25
            ' Movement beyond the threshold on either axis drops all windows to 25% opacity.
            ' tmrUnFade then restores them once the pointer stops.
            If Math.Abs(mousex - old_x) > Val(tbFadeMovementThreshold.Text) Or Math.Abs(mousey - old_y) > Val(tbFadeMovementThreshold.Text) Then
                frmNW.Opacity = (Temp_Opacity / 100)
                frmSW.Opacity = (Temp_Opacity / 100)
                frmNE.Opacity = (Temp_Opacity / 100)
                frmSE.Opacity = (Temp_Opacity / 100)
                frmSEShim.Opacity = (Temp_Opacity / 100)
                tmrUnFade.Enabled = True
            End If
        End If


        ' The position is recorded even while the magnifier is hidden, so movement is measured
        ' from the last tick and not from when it was shown.
        Dim last_x As Integer = old_x, last_y As Integer = old_y
        old_x = mousex
        old_y = mousey

        ' Hiding stops here, after the fade and position tracking, so nothing is captured or moved
        ' while off.
        If MagnifierON = False Then Exit Sub

        CreateBitmap()

        ' The extra pixel keeps the north and west windows one pixel clear of the pointer. SE sits
        ' at y+1 and its shim at x+1 for the same reason.
        w = pbExpandArea.Width + 1
        h = pbExpandArea.Height + 1



        ' The last tick's position gives the direction of the move. Each case places every window
        ' at the same offsets from the pointer; only the order of the moves differs.
        If mousex <= last_x And mousey <= last_y Then
            'moving up and to the left
            frmSE.SetDesktopLocation(mousex, mousey + 1)
            frmSEShim.SetDesktopLocation(mousex + 1, mousey)
            frmNE.SetDesktopLocation(mousex, mousey - h)
            frmSW.SetDesktopLocation(mousex - w, mousey)
            frmNW.SetDesktopLocation(mousex - w, mousey - h)
        ElseIf mousex <= last_x And mousey >= last_y Then
            'moving down and to the left
            frmNE.SetDesktopLocation(mousex, mousey - h)
            frmNW.SetDesktopLocation(mousex - w, mousey - h)
            frmSW.SetDesktopLocation(mousex - w, mousey)
            frmSE.SetDesktopLocation(mousex, mousey + 1)
            frmSEShim.SetDesktopLocation(mousex + 1, mousey)
        ElseIf mousex >= last_x And mousey <= last_y Then
            'moving up and to the right
            frmSW.SetDesktopLocation(mousex - w, mousey)
            frmNW.SetDesktopLocation(mousex - w, mousey - h)
            frmSE.SetDesktopLocation(mousex, mousey + 1)
            frmSEShim.SetDesktopLocation(mousex + 1, mousey)
            frmNE.SetDesktopLocation(mousex, mousey - h)
        Else
            'moving down and to the right
            frmNW.SetDesktopLocation(mousex - w, mousey - h)
            frmNE.SetDesktopLocation(mousex, mousey - h)
            frmSW.SetDesktopLocation(mousex - w, mousey)
            frmSE.SetDesktopLocation(mousex, mousey + 1)
            frmSEShim.SetDesktopLocation(mousex + 1, mousey)
        End If

        'don't bring the corner windows to the front while the mouse is over this window,
        'or we can't click on it!
        mousex = Windows.Forms.Cursor.Position.X
        mousey = Windows.Forms.Cursor.Position.Y

        If (Me.WindowState = FormWindowState.Normal) And (mousex >= Me.Left) And (mousex <= Me.Right) And (mousey >= Me.Top) And (mousey <= Me.Bottom) Then
            'leave alone
        Else
            frmNE.TopMost = True
            frmNW.TopMost = True
            frmSW.TopMost = True
            frmSE.TopMost = True
            frmSEShim.TopMost = True
        End If

    End Sub

    Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick
        'update if:
        'the mouse has moved
        'the mouse hasn't moved
        'the update flag has been delayed long enough

        Dim mousex As Integer 'curser position
        mousex = Windows.Forms.Cursor.Position.X
        Dim mousey As Integer
        mousey = Windows.Forms.Cursor.Position.Y

        'update if mouse has moved, and not updated if we haven't been able to fade yet, don't update
        If mousex = old_x And mousey = old_y And cbUpdateifNoMotion.Checked And tmrUpdate.Tag < 10 Then
            'do nothing.  pointer not moving, no need to update.
        Else
            UpdateImage()
        End If

        tmrUpdate.Tag += 1
        If tmrUpdate.Tag > 20 Then tmrUpdate.Tag = 1

        ' An interval must be above 0, so an empty box or 0 leaves it unchanged until a value is
        ' typed.
        If Val(tbRefreshMS.Text) > 0 Then tmrUpdate.Interval = Val(tbRefreshMS.Text)
    End Sub

    ''' <summary>
    ''' The captured area is the lens size divided by the zoom. For example, 256x128 at zoom 20
    ''' (2.0x) captures 128x64. At zoom 30 it captures 85x43, because assigning to an Integer rounds
    ''' 85.33 and 42.67.
    ''' </summary>
    Public Sub resize_magnifier()
        Dim iw As Integer 'this stores image width and height; we use it to offset the window
        Dim ih As Integer 'when the popup window appears near the edges of the screen

        pbExpandArea.Width = cbZoomWidth.Text
        pbExpandArea.Height = cbZoomArea.Text

        pbZoomArea.Width = cbZoomWidth.Text / (tbMagnifyby.Value * 0.1)
        pbZoomArea.Height = cbZoomArea.Text / (tbMagnifyby.Value * 0.1)
        iw = pbZoomArea.Width
        ih = pbZoomArea.Height
        ' These bitmaps are replaced on every resize. CreateBitmap relies on them matching
        ' pbZoomArea's size.
        nwBMP = New Bitmap(iw, ih)
        neBMP = New Bitmap(iw, ih)
        swBMP = New Bitmap(iw, ih)
        seBMP = New Bitmap(iw, ih)

        'offset our corner windows so the cursor doesn't go over them
        frmNE.Init()
        frmNW.Init()
        frmSE.Init()
        frmSEShim.Init()
        frmSW.Init()

    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        resize_magnifier()
    End Sub

    Private Sub tbOpacity_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOpacity.Scroll
        frmNE.Opacity = tbOpacity.Value / 100 - 0.01
        frmNW.Opacity = tbOpacity.Value / 100 - 0.01
        frmSE.Opacity = tbOpacity.Value / 100 - 0.01
        frmSEShim.Opacity = tbOpacity.Value / 100 - 0.01
        frmSW.Opacity = tbOpacity.Value / 100 - 0.01

        Dim pct As Integer
        Dim newX As Integer
        Dim LBL_WIDTH As Integer = 17

        'center opacity label over trackbar value
        lblOpacity.Text = tbOpacity.Value & "%"
        pct = 100 * (tbOpacity.Value - tbOpacity.Minimum) / (tbOpacity.Maximum - tbOpacity.Minimum)
        newX = tbOpacity.Left + (tbOpacity.Width - (LBL_WIDTH * 2)) * pct / 100
        lblOpacity.Left = newX
        lblOpacity.Top = tbOpacity.Top - lblOpacity.Height + 5
    End Sub

    Private Sub tbMagnifyby_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMagnifyby.Scroll

        Dim pct As Integer
        Dim newX As Integer
        Dim LBL_WIDTH As Integer = 17

        'center magnifyby label over trackbar value
        lblMagnifyby.Text = (tbMagnifyby.Value / 10) & "x"
        pct = 100 * (tbMagnifyby.Value - tbMagnifyby.Minimum) / (tbMagnifyby.Maximum - tbMagnifyby.Minimum)
        newX = tbMagnifyby.Left + (tbMagnifyby.Width - (LBL_WIDTH * 2)) * pct / 100
        lblMagnifyby.Left = newX
        lblMagnifyby.Top = tbMagnifyby.Top - lblMagnifyby.Height + 5

        resize_magnifier()
    End Sub

    ''' <summary>
    ''' Fills the four quadrant bitmaps from the screen around the pointer. Each capture is
    ''' pbZoomArea sized, and the corner windows show it stretched to the lens size.
    ''' </summary>
    Private Sub CreateBitmap()

        Dim imgWidth As Integer
        Dim imgHeight As Integer

        imgWidth = pbZoomArea.Width
        imgHeight = pbZoomArea.Height


        Dim g As Graphics
        Dim hDest As IntPtr
        Dim hSrc As IntPtr

        Dim x As Integer
        Dim Y As Integer

        x = Windows.Forms.Cursor.Position.X
        Y = Windows.Forms.Cursor.Position.Y

        'get the DC of the entire screen
        hSrc = GetWindowDC(0)

        'NE CORNER
        frmNE.pic.BackgroundImage = Nothing
        g = Graphics.FromImage(neBMP)
        hDest = g.GetHdc
        ' The north-east capture starts at the pointer column and ends just above the pointer row.
        ' The other three captures mirror this to the west and south.
        BitBlt(hDest, 0, 0, imgWidth, imgHeight, hSrc, x, Y - imgHeight, SRCCOPY) 'ne corner
        frmNE.pic.BackgroundImage = neBMP
        g.ReleaseHdc(hDest)
        g.Dispose()

        'NW CORNER
        frmNW.pic.BackgroundImage = Nothing
        g = Graphics.FromImage(nwBMP)
        hDest = g.GetHdc
        BitBlt(hDest, 0, 0, imgWidth, imgHeight, hSrc, x - imgWidth, Y - imgHeight, SRCCOPY) 'nw corner
        frmNW.pic.BackgroundImage = nwBMP
        g.ReleaseHdc(hDest)
        g.Dispose()

        'SW CORNER
        g = Graphics.FromImage(swBMP)
        frmSW.pic.BackgroundImage = Nothing
        hDest = g.GetHdc
        BitBlt(hDest, 0, 0, imgWidth, imgHeight, hSrc, x - imgWidth, Y, SRCCOPY) 'sw corner
        frmSW.pic.BackgroundImage = swBMP
        g.ReleaseHdc(hDest)
        g.Dispose()

        'SE CORNER
        frmSE.pic.BackgroundImage = Nothing
        frmSEShim.pic.BackgroundImage = Nothing
        g = Graphics.FromImage(seBMP)
        hDest = g.GetHdc
        BitBlt(hDest, 0, 0, imgWidth, imgHeight, hSrc, x, Y, SRCCOPY) 'se corner
        frmSE.pic.BackgroundImage = seBMP
        frmSEShim.pic.BackgroundImage = seBMP
        g.ReleaseHdc(hDest)
        g.Dispose()

        ReleaseDC(0, hSrc)

    End Sub

    ''' <summary>
    ''' Opacity rises by 5 points per tick, and only while the pointer stays where the last update
    ''' saw it. For example, 25% reaches 99% after 15 still ticks.
    ''' </summary>
    Private Sub tmrUnFade_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUnFade.Tick
        'test for no movement. If no movement raise opacity by 5% each tick
        Dim new_opacity As Integer
        Dim mousex As Integer
        Dim mousey As Integer

        mousex = Windows.Forms.Cursor.Position.X
        mousey = Windows.Forms.Cursor.Position.Y
        If (mousex = old_x) And (mousey = old_y) Then
            ' Reading the level back from frmNW assumes all five windows share one opacity, which
            ' every setter here keeps true.
            new_opacity = (frmNW.Opacity * 100) + 5
            ' The cap of 99 keeps the windows below fully opaque, matching tbOpacity_Scroll, which
            ' subtracts 0.01. The slider maximum of 100 therefore shows as 0.99.
            If (new_opacity > 99) Then new_opacity = 99
            If (new_opacity > tbOpacity.Value) Then new_opacity = tbOpacity.Value
            frmNW.Opacity = new_opacity / 100
            frmSW.Opacity = new_opacity / 100
            frmNE.Opacity = new_opacity / 100
            frmSE.Opacity = new_opacity / 100
            frmSEShim.Opacity = new_opacity / 100

        End If
        Me.Enabled = True
    End Sub

    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.WindowState = FormWindowState.Normal
        Me.Show()
        Me.TopMost = True
    End Sub

    Public Sub btnTaller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaller.Click
        ' The text is compared as a number. Starting from a multiple of 16, such as the defaults
        ' of 128 and 256, the size stays between 32 and 800.
        If cbZoomArea.Text < 800 Then
            cbZoomArea.Text = Int(cbZoomArea.Text) + 16
            resize_magnifier()
        End If
    End Sub

    Private Sub btnWider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWider.Click

        If cbZoomWidth.Text < 800 Then
            cbZoomWidth.Text = Int(cbZoomWidth.Text) + 16
            resize_magnifier()
        End If
    End Sub

    Private Sub btnShorter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShorter.Click
        ' The lower bound is 32. Stepping down by 16 from 48 stops at 32.
        If cbZoomArea.Text > 32 Then
            cbZoomArea.Text = Int(cbZoomArea.Text) - 16
            resize_magnifier()
        End If
    End Sub

    Private Sub btnNarrower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNarrower.Click
        If cbZoomWidth.Text > 32 Then
            cbZoomWidth.Text = Int(cbZoomWidth.Text) - 16
            resize_magnifier()
        End If
    End Sub

    ''' <summary>
    ''' Settings are saved only on close. load_settings reads them back after Reload on the next
    ''' start.
    ''' </summary>
    Private Sub Magnet_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        save_settings()
    End Sub

    Private Sub btnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaults.Click
        Dim pct As Integer
        Dim newX As Integer
        Dim LBL_WIDTH As Integer = 17

        default_settings()

        'center opacity label over trackbar value
        lblOpacity.Text = tbOpacity.Value & "%"
        pct = 100 * (tbOpacity.Value - tbOpacity.Minimum) / (tbOpacity.Maximum - tbOpacity.Minimum)
        newX = tbOpacity.Left + (tbOpacity.Width - (LBL_WIDTH * 2)) * pct / 100
        lblOpacity.Left = newX
        lblOpacity.Top = tbOpacity.Top - lblOpacity.Height + 5

        'center magnifyby label over trackbar value
        lblMagnifyby.Text = (tbMagnifyby.Value / 10) & "x"
        pct = 100 * (tbMagnifyby.Value - tbMagnifyby.Minimum) / (tbMagnifyby.Maximum - tbMagnifyby.Minimum)
        newX = tbMagnifyby.Left + (tbMagnifyby.Width - (LBL_WIDTH * 2)) * pct / 100
        lblMagnifyby.Left = newX
        lblMagnifyby.Top = tbMagnifyby.Top - lblMagnifyby.Height + 5

        resize_magnifier()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Any failure to open the link is ignored, so the click does nothing instead of raising an
        ' error.
        On Error Resume Next
        System.Diagnostics.Process.Start("http://www.homepage.example/projects/zoomlens.php")
    End Sub
End Class
