''' <summary>
''' A color-settings form for the layout view: each swatch control shows one stored color, and
''' clicking it opens the shared ColorDialog1. On OK, the handler copies the chosen color to the
''' swatch and to the matching My.Settings entry, then repaints Form1.layoutView. The background and
''' coordinate handlers also recolor Form1.Label5. Because ColorDialog1 is reused and keeps its
''' Color between calls, each dialog opens on the last color picked, not on the clicked swatch's
''' current color.
''' </summary>
Public Class Settings1

    ''' <summary>
    ''' Seeds every swatch from My.Settings, so the swatches match the stored values before any
    ''' click handler changes them.
    ''' </summary>
    Private Sub Settings1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackgroundColor.BackColor = My.Settings.LVBGColor
        PieceColor.BackColor = My.Settings.LVPieceColor
        SelectColor.BackColor = My.Settings.LVSelectColor
        CompassColor.BackColor = My.Settings.LVCompassColor
        GridColor.BackColor = My.Settings.LVGridColor
        ZoneColor.BackColor = My.Settings.LVZoneColor
        TrackColor.BackColor = My.Settings.LVTrackColor
        CoordColor.BackColor = My.Settings.LVCoordColor
        GatesColor.BackColor = My.Settings.LVGatesColor
    End Sub

    Private Sub BackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackgroundColor.Click
        ' Cancel or close returns something other than OK, so the swatch, the setting and Form1
        ' all stay unchanged.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            BackgroundColor.BackColor = ColorDialog1.Color
            ' The setting is written before the refresh, so any painting that reads My.Settings
            ' sees the new color.
            My.Settings.LVBGColor = ColorDialog1.Color
            ' Refresh invalidates layoutView and repaints it at once, so the change shows while
            ' this form is still open.
            Form1.layoutView.Refresh()
            ' Label5 takes the background color as its BackColor, while CoordColor_Click sets its
            ' ForeColor, so the label tracks both settings.
            Form1.Label5.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub PieceColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PieceColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PieceColor.BackColor = ColorDialog1.Color
            My.Settings.LVPieceColor = ColorDialog1.Color
            Form1.layoutView.Refresh()
        End If
    End Sub

    Private Sub SelectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SelectColor.BackColor = ColorDialog1.Color
            My.Settings.LVSelectColor = ColorDialog1.Color
            Form1.layoutView.Refresh()
        End If
    End Sub

    Private Sub CompassColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompassColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CompassColor.BackColor = ColorDialog1.Color
            My.Settings.LVCompassColor = ColorDialog1.Color
            Form1.layoutView.Refresh()
        End If
    End Sub

    Private Sub GridColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            GridColor.BackColor = ColorDialog1.Color
            My.Settings.LVGridColor = ColorDialog1.Color
            Form1.layoutView.Refresh()
        End If
    End Sub

    Private Sub ZoneColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoneColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ZoneColor.BackColor = ColorDialog1.Color
            My.Settings.LVZoneColor = ColorDialog1.Color
            Form1.layoutView.Refresh()
        End If
    End Sub

    Private Sub TrackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TrackColor.BackColor = ColorDialog1.Color
            My.Settings.LVTrackColor = ColorDialog1.Color
            Form1.layoutView.Refresh()
        End If
    End Sub

    Private Sub CoordColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoordColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CoordColor.BackColor = ColorDialog1.Color
            My.Settings.LVCoordColor = ColorDialog1.Color
            Form1.layoutView.Refresh()
            ' Unlike the background handler, this one sets Label5's ForeColor rather than its
            ' BackColor.
            Form1.Label5.ForeColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub GatesColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GatesColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            GatesColor.BackColor = ColorDialog1.Color
            My.Settings.LVGatesColor = ColorDialog1.Color
            ' Like the other swatch handlers except background and coordinates, this one touches
            ' only layoutView on Form1.
            Form1.layoutView.Refresh()
        End If
    End Sub
End Class
