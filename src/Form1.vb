''' <summary>
''' The main window. It opens a layout into a ThereLayout, shows its zone and pilot, lists its
''' pieces in the tree, edits the selected piece in the grid, draws the layout in layoutView in the
''' colours of My.Settings, shows the catalog picture of the zone or the selected piece and saves
''' the layout back.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' The fields of a piece that saveLayout writes, in the grid's order.
    ''' </summary>
    Private Shared ReadOnly PieceFields() As String = {"Version", "PosX", "PosY", "PosZ", "Hdg", "Name", "ClassId", _
        "LayoutClassId", "Droppable", "ScriptId", "Poid", "Id", "ParentId", "ParentNodeIndex"}

    Friend theLayout As ThereLayout
    Friend LoadedXMLDocument As XmlDocument
    Friend LoadedFileName As String
    Friend SelectedPiece As TherePiece
    ''' <summary>
    ''' The world point at layoutView's centre and its pixels per world unit, set by FitView.
    ''' </summary>
    Private ViewCenter As PointF
    Private ViewScale As Single
    ''' <summary>
    ''' Mono's PictureBox throws when LoadAsync is called before its last load has completed, so a
    ''' picture asked for meanwhile waits here until LoadCompleted.
    ''' </summary>
    Private CatalogLoading As Boolean
    Private PendingCatalogURL As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono saves a setting still at its default as an empty value, which reads back as no colour
        ' at the next start; giving each setting its own value has it saved in full.
        For Each Setting As Configuration.SettingsProperty In My.Settings.Properties
            My.Settings(Setting.Name) = My.Settings(Setting.Name)
        Next
        Label5.BackColor = My.Settings.LVBGColor
        Label5.ForeColor = My.Settings.LVCoordColor
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                OpenLayout(OpenFileDialog1.FileName)
            Catch ex As Exception
                MsgBox("This file is not a layout: " & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If theLayout Is Nothing Then Exit Sub
        SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(LoadedFileName)
        SaveFileDialog1.FileName = IO.Path.GetFileName(LoadedFileName)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SaveLayout(SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Settings1.Show()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Help1.Show()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ShowPiece(CType(e.Node.Tag, TherePiece))
    End Sub

    Private Sub PieceGrid_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PieceGrid.CellEndEdit
        If Not EditPiece(e.RowIndex) Then
            MsgBox(CStr(PieceGrid.Rows(e.RowIndex).Cells(0).Value) & " takes a number.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub GatesTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GatesTextBox.TextChanged
        If theLayout IsNot Nothing AndAlso theLayout.Zone.isRaceZone Then
            theLayout.RaceLogic = New List(Of String)(GatesTextBox.Text.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries))
            layoutView.Refresh()
        End If
    End Sub

    Private Sub CatalogPicture_LoadCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles CatalogPicture.LoadCompleted
        CatalogLoading = False
        Dim URL As String = PendingCatalogURL
        PendingCatalogURL = Nothing
        If URL IsNot Nothing Then ShowCatalogPicture(URL)
    End Sub

    Private Sub layoutView_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles layoutView.Paint
        DrawLayout(e.Graphics)
    End Sub

    Private Sub layoutView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles layoutView.Resize
        layoutView.Invalidate()
    End Sub

    Private Sub layoutView_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles layoutView.MouseMove
        ShowCoordinates(e.Location)
    End Sub

    ''' <summary>
    ''' Reads the file into a new ThereLayout. A file that is not a layout throws before anything
    ''' in the window changes.
    ''' </summary>
    Friend Sub OpenLayout(ByVal FileName As String)
        Dim theDocument As New XmlDocument
        Dim aLayout As New ThereLayout
        theDocument.Load(FileName)
        aLayout.loadLayout(theDocument)
        LoadedXMLDocument = theDocument
        theLayout = aLayout
        LoadedFileName = FileName
        SelectedPiece = Nothing
        PieceGrid.Rows.Clear()
        With theLayout.Zone
            ShowFields(ZoneList, "Name", .Name, "Doid", .Doid, "Location", .Location, "KitType", .KitType, _
                "KitScript", .KitScript, "Hdg", .Hdg, "Pitch", .Pitch)
        End With
        With theLayout.Pilot
            ShowFields(PilotList, "Pos", String.Format(CultureInfo.InvariantCulture, "{0},{1},{2}", .PosX, .PosZ, .PosY), _
                "Hdg", .Hdg, "Pitch", .Pitch, "relPos", String.Format(CultureInfo.InvariantCulture, "{0},{1},{2}", .relPosX, .relPosZ, .relPosY))
        End With
        TreeView1.Nodes.Clear()
        For Each thePiece As TherePiece In theLayout.Pieces
            thePiece.PieceTreeNode = New TreeNode(PieceText(thePiece))
            thePiece.PieceTreeNode.Tag = thePiece
        Next
        ' A piece whose ParentId is another piece's Id goes under that piece's node, wherever
        ' the parent stands in the file.
        For Each thePiece As TherePiece In theLayout.Pieces
            Dim ChildPiece As TherePiece = thePiece
            Dim theParent As TherePiece = theLayout.Pieces.Find(Function(p) p IsNot ChildPiece AndAlso p.Id = ChildPiece.ParentId)
            thePiece.IsAChild = theParent IsNot Nothing
            If thePiece.IsAChild Then
                thePiece.ParentTreeNode = theParent.PieceTreeNode
                theParent.PieceTreeNode.Nodes.Add(thePiece.PieceTreeNode)
            Else
                TreeView1.Nodes.Add(thePiece.PieceTreeNode)
            End If
        Next
        TreeView1.ExpandAll()
        GatesTextBox.Enabled = theLayout.Zone.isRaceZone
        GatesTextBox.Text = String.Join(",", theLayout.RaceLogic.ToArray())
        layoutView.Refresh()
        ShowCatalogPicture(theLayout.Zone.CatalogImageURL)
    End Sub

    ''' <summary>
    ''' Writes the pieces and gates into the opened document and saves it to the file.
    ''' </summary>
    Friend Sub SaveLayout(ByVal FileName As String)
        theLayout.saveLayout(LoadedXMLDocument)
        LoadedXMLDocument.Save(FileName)
    End Sub

    ''' <summary>
    ''' Shows the piece's fields in the grid.
    ''' </summary>
    Friend Sub ShowPiece(ByVal thePiece As TherePiece)
        SelectedPiece = thePiece
        PieceGrid.Rows.Clear()
        For Each Field As String In PieceFields
            PieceGrid.Rows.Add(Field, CStr(GetType(TherePiece).GetField(Field).GetValue(thePiece)))
        Next
        layoutView.Refresh()
        ShowCatalogPicture(thePiece.CatalogImageURL)
    End Sub

    ''' <summary>
    ''' Puts the value in the grid's row into the selected piece, through CDbl and CInt in the
    ''' user's culture, as the grid shows it. A value that isn't a number for a number field is
    ''' refused: the old value comes back and this returns False.
    ''' </summary>
    Friend Function EditPiece(ByVal RowIndex As Integer) As Boolean
        Dim theRow As DataGridViewRow = PieceGrid.Rows(RowIndex)
        Dim theField As Reflection.FieldInfo = GetType(TherePiece).GetField(CStr(theRow.Cells(0).Value))
        Dim theValue As String = Convert.ToString(theRow.Cells(1).Value)
        Try
            If theField.FieldType Is GetType(Double) Then
                theField.SetValue(SelectedPiece, CDbl(theValue))
            ElseIf theField.FieldType Is GetType(Integer) Then
                theField.SetValue(SelectedPiece, CInt(theValue))
            Else
                theField.SetValue(SelectedPiece, theValue)
            End If
        Catch
            theRow.Cells(1).Value = CStr(theField.GetValue(SelectedPiece))
            Return False
        End Try
        SelectedPiece.PieceTreeNode.Text = PieceText(SelectedPiece)
        layoutView.Refresh()
        Return True
    End Function

    ''' <summary>
    ''' Loads a catalog picture into CatalogPicture without holding up the window.
    ''' </summary>
    Private Sub ShowCatalogPicture(ByVal URL As String)
        If CatalogLoading Then
            PendingCatalogURL = URL
        Else
            CatalogLoading = True
            CatalogPicture.LoadAsync(URL)
        End If
    End Sub

    ''' <summary>
    ''' Shows in Label5 the world X and Y at a point of layoutView.
    ''' </summary>
    Friend Sub ShowCoordinates(ByVal Location As Point)
        FitView()
        Label5.Text = "X: " & Format(ViewCenter.X + (Location.X - layoutView.ClientSize.Width / 2) / ViewScale, "0.0") & _
            "  Y: " & Format(ViewCenter.Y - (Location.Y - layoutView.ClientSize.Height / 2) / ViewScale, "0.0")
    End Sub

    ''' <summary>
    ''' Centres the view on the zone's origin and the pieces, scaled so that all of them fit with a
    ''' margin of 10 pixels, and at least 100 world units across.
    ''' </summary>
    Private Sub FitView()
        Dim MinX, MaxX, MinY, MaxY As Double
        If theLayout IsNot Nothing Then
            For Each thePiece As TherePiece In theLayout.Pieces
                MinX = Math.Min(MinX, thePiece.PosX)
                MaxX = Math.Max(MaxX, thePiece.PosX)
                MinY = Math.Min(MinY, thePiece.PosY)
                MaxY = Math.Max(MaxY, thePiece.PosY)
            Next
        End If
        ViewCenter = New PointF(CSng((MinX + MaxX) / 2), CSng((MinY + MaxY) / 2))
        ViewScale = CSng(Math.Max(1, Math.Min(layoutView.ClientSize.Width, layoutView.ClientSize.Height) - 20) / _
            Math.Max(100, Math.Max(MaxX - MinX, MaxY - MinY)))
    End Sub

    ''' <summary>
    ''' The point of layoutView where a world X and Y are drawn, north (Y growing) up.
    ''' </summary>
    Private Function ToView(ByVal X As Double, ByVal Y As Double) As PointF
        Return New PointF(CSng(layoutView.ClientSize.Width / 2 + (X - ViewCenter.X) * ViewScale), _
            CSng(layoutView.ClientSize.Height / 2 - (Y - ViewCenter.Y) * ViewScale))
    End Function

    ''' <summary>
    ''' Draws the background, grid, compass, zone, race track and pieces in the colours of My.Settings.
    ''' </summary>
    Private Sub DrawLayout(ByVal g As Graphics)
        FitView()
        Dim ViewSize As Size = layoutView.ClientSize
        g.Clear(My.Settings.LVBGColor)
        ' A grid line every power of ten world units that leaves at least 20 pixels between lines.
        Dim Spacing As Double = 1
        Do While Spacing * ViewScale < 20
            Spacing *= 10
        Loop
        Dim HalfWidth As Double = ViewSize.Width / 2 / ViewScale
        Dim HalfHeight As Double = ViewSize.Height / 2 / ViewScale
        Using GridPen As New Pen(My.Settings.LVGridColor)
            For k As Double = Math.Ceiling((ViewCenter.X - HalfWidth) / Spacing) To Math.Floor((ViewCenter.X + HalfWidth) / Spacing)
                Dim x As Single = ToView(k * Spacing, 0).X
                g.DrawLine(GridPen, x, 0, x, ViewSize.Height)
            Next
            For k As Double = Math.Ceiling((ViewCenter.Y - HalfHeight) / Spacing) To Math.Floor((ViewCenter.Y + HalfHeight) / Spacing)
                Dim y As Single = ToView(0, k * Spacing).Y
                g.DrawLine(GridPen, 0, y, ViewSize.Width, y)
            Next
        End Using
        Using CompassPen As New Pen(My.Settings.LVCompassColor, 2), CompassBrush As New SolidBrush(My.Settings.LVCompassColor)
            Dim x As Single = ViewSize.Width - 20
            g.DrawLine(CompassPen, x, 50, x, 24)
            g.FillPolygon(CompassBrush, New PointF() {New PointF(x, 18), New PointF(x - 5, 28), New PointF(x + 5, 28)})
            g.DrawString("N", Font, CompassBrush, x - 6, 2)
        End Using
        If theLayout Is Nothing Then Exit Sub
        Dim Origin As PointF = ToView(0, 0)
        Using ZonePen As New Pen(My.Settings.LVZoneColor), ZoneBrush As New SolidBrush(My.Settings.LVZoneColor)
            g.DrawEllipse(ZonePen, Origin.X - 6, Origin.Y - 6, 12, 12)
            g.DrawLine(ZonePen, Origin.X - 9, Origin.Y, Origin.X + 9, Origin.Y)
            g.DrawLine(ZonePen, Origin.X, Origin.Y - 9, Origin.X, Origin.Y + 9)
            g.DrawString(theLayout.Zone.Name, Font, ZoneBrush, Origin.X + 8, Origin.Y + 4)
        End Using
        ' The gates are the pieces whose Id is an entry of RaceLogic, joined by the track in its order.
        Dim Gates As New List(Of TherePiece)
        If theLayout.Zone.isRaceZone Then
            For Each Gate As String In theLayout.RaceLogic
                Dim GateId As String = Gate
                Dim GatePiece As TherePiece = theLayout.Pieces.Find(Function(p) CStr(p.Id) = GateId)
                If GatePiece IsNot Nothing Then Gates.Add(GatePiece)
            Next
        End If
        If Gates.Count > 1 Then
            Using TrackPen As New Pen(My.Settings.LVTrackColor, 2)
                g.DrawLines(TrackPen, Gates.ConvertAll(Function(p) ToView(p.PosX, p.PosY)).ToArray())
            End Using
        End If
        For Each thePiece As TherePiece In theLayout.Pieces
            Dim PieceColor As Color = My.Settings.LVPieceColor
            If thePiece Is SelectedPiece Then
                PieceColor = My.Settings.LVSelectColor
            ElseIf Gates.Contains(thePiece) Then
                PieceColor = My.Settings.LVGatesColor
            End If
            Dim Mark As PointF = ToView(thePiece.PosX, thePiece.PosY)
            Using PieceBrush As New SolidBrush(PieceColor)
                g.FillRectangle(PieceBrush, Mark.X - 3, Mark.Y - 3, 7, 7)
            End Using
        Next
    End Sub

    Private Shared Function PieceText(ByVal thePiece As TherePiece) As String
        Return thePiece.Name & " (" & thePiece.PieceNum & ")"
    End Function

    ''' <summary>
    ''' Fills a two-column list from pairs of field name and value.
    ''' </summary>
    Private Shared Sub ShowFields(ByVal List As ListView, ByVal ParamArray Fields() As Object)
        List.Items.Clear()
        For i As Integer = 0 To Fields.Length - 2 Step 2
            List.Items.Add(CStr(Fields(i))).SubItems.Add(CStr(Fields(i + 1)))
        Next
    End Sub
End Class
