<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test shares MySettings.Default and the web proxy that OpenForm sets, and several change
''' them, so the assembly attribute above runs the tests one at a time.
''' </summary>
Public Class Form1Tests
    ''' <summary>
    ''' Returns the first piece of the opened layout with this Name, or Nothing; the names in the
    ''' test layout all differ.
    ''' </summary>
    Private Shared Function Piece(ByVal theForm As Form1, ByVal Name As String) As TherePiece
        Return theForm.theLayout.Pieces.Find(Function(p) p.Name = Name)
    End Function

    ''' <summary>
    ''' Finds the grid row whose first cell holds the field name, as ShowPiece fills it, or Nothing
    ''' before ShowPiece has run.
    ''' </summary>
    Private Shared Function Row(ByVal theForm As Form1, ByVal Field As String) As DataGridViewRow
        For Each theRow As DataGridViewRow In theForm.PieceGrid.Rows
            If CStr(theRow.Cells(0).Value) = Field Then Return theRow
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub OpenShowsZonePilotNestedPiecesAndGates()
        Dim theForm As Form1 = OpenForm("racetrack")
        Assert.Equal("Test Track", theForm.ZoneList.Items(0).SubItems(1).Text)
        ' The layout reads the file's Pos as X, Z, Y and the pilot list writes PosX, PosZ, PosY,
        ' so the file's text 1,2,3 comes back unchanged.
        Assert.Equal("1,2,3", theForm.PilotList.Items(0).SubItems(1).Text)
        ' Flag's ParentId 9 is Gate's Id, so Flag nests under Gate; no piece has Id 0, so Start,
        ' Gate and Tree are the three roots.
        Assert.Equal(3, theForm.TreeView1.Nodes.Count)
        Dim Flag As TherePiece = Piece(theForm, "Flag")
        Dim Gate As TherePiece = Piece(theForm, "Gate")
        Assert.True(Flag.IsAChild)
        Assert.Same(Gate.PieceTreeNode, Flag.ParentTreeNode)
        Assert.Same(Flag, Gate.PieceTreeNode.Nodes(0).Tag)
        Assert.Equal("Flag (Piece0)", Flag.PieceTreeNode.Text)
        Assert.True(theForm.GatesTextBox.Enabled)
        ' The file's Gates text 4,9, loses its trailing comma on load, and GatesTextBox joins what
        ' is left.
        Assert.Equal("4,9", theForm.GatesTextBox.Text)
        Assert.False(OpenForm("plaza").GatesTextBox.Enabled)
    End Sub

    <Fact>
    Public Sub EditedPieceAndGatesAreSaved()
        Dim theForm As Form1 = OpenForm("racetrack")
        Dim Flag As TherePiece = Piece(theForm, "Flag")
        theForm.ShowPiece(Flag)
        Assert.Equal("-50", Row(theForm, "PosX").Cells(1).Value)
        Row(theForm, "Name").Cells(1).Value = "Banner"
        Assert.True(theForm.EditPiece(Row(theForm, "Name").Index))
        Row(theForm, "PosX").Cells(1).Value = "12"
        Assert.True(theForm.EditPiece(Row(theForm, "PosX").Index))
        Assert.Equal("Banner (Piece0)", Flag.PieceTreeNode.Text)
        ' TextChanged splits on commas and drops the empty entry, so RaceLogic becomes 9 and 4,
        ' which saveLayout writes with a trailing comma.
        theForm.GatesTextBox.Text = "9,,4"
        Dim FileName As String = IO.Path.GetTempFileName()
        theForm.SaveLayout(FileName)
        Dim Saved As New XmlDocument
        Saved.Load(FileName)
        Assert.Equal("Banner", Saved.SelectSingleNode("/Layout/Pieces/Piece0/Name").InnerText)
        ' Pos is written as X, Z, Y: the edited PosX 12, then PosZ 0 and PosY 50.
        Assert.Equal("12,0,50", Saved.SelectSingleNode("/Layout/Pieces/Piece0/Pos").InnerText)
        Assert.Equal("9,4,", Saved.SelectSingleNode("/Layout/Logic/race/Gates").InnerText)
    End Sub

    <Fact>
    Public Sub NonNumberIsRefusedAndOldValueComesBack()
        Dim theForm As Form1 = OpenForm("racetrack")
        theForm.ShowPiece(Piece(theForm, "Flag"))
        Row(theForm, "Id").Cells(1).Value = "abc"
        ' Id is an Integer, so CInt fails on abc, and the catch puts the piece's unchanged 7 back
        ' in the cell.
        Assert.False(theForm.EditPiece(Row(theForm, "Id").Index))
        Assert.Equal("7", Row(theForm, "Id").Cells(1).Value)
        Assert.Equal(7, Piece(theForm, "Flag").Id)
    End Sub

    <Fact>
    Public Sub FileThatIsNotALayoutLeavesTheWindowAsItWas()
        Dim theForm As Form1 = OpenForm("racetrack")
        Dim Before As ThereLayout = theForm.theLayout
        ' OpenLayout throws from loadLayout before it assigns theLayout or clears the tree, so
        ' both stay as the racetrack left them.
        Assert.ThrowsAny(Of Exception)(Sub() theForm.OpenLayout(WriteLayout("<Other/>")))
        Assert.Same(Before, theForm.theLayout)
        Assert.Equal(3, theForm.TreeView1.Nodes.Count)
    End Sub

    <Fact>
    Public Sub SettingsShowsStoredColours()
        AdvancedLayoutEditorV1Beta.My.MySettings.Default.LVPieceColor = Color.Orange
        Using theSettings As New Settings1
            theSettings.Show()
            Assert.Equal(Color.Orange.ToArgb, theSettings.PieceColor.BackColor.ToArgb)
            Assert.Equal(AdvancedLayoutEditorV1Beta.My.MySettings.Default.LVGatesColor, theSettings.GatesColor.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub ColoursComeBackAfterSaving()
        Dim Settings As AdvancedLayoutEditorV1Beta.My.MySettings = AdvancedLayoutEditorV1Beta.My.MySettings.Default
        Using theForm As New Form1
            ' Showing the form runs Form1_Load, which gives every setting its own value.
            theForm.Show()
        End Using
        Settings.LVBGColor = Color.Khaki
        Settings.Save()
        Settings.Reload()
        Assert.Equal(Color.Khaki.ToArgb, Settings.LVBGColor.ToArgb)
        ' LVGridColor is never set here; it reads back as Silver because Form1_Load's assignment
        ' had Save write it.
        Assert.Equal(Color.Silver.ToArgb, Settings.LVGridColor.ToArgb)
    End Sub

    <Fact>
    Public Sub LayoutViewDrawsPiecesGatesAndTheSelectedPieceInTheirColours()
        Dim Settings As AdvancedLayoutEditorV1Beta.My.MySettings = AdvancedLayoutEditorV1Beta.My.MySettings.Default
        Settings.LVPieceColor = Color.Blue
        Settings.LVSelectColor = Color.Red
        Settings.LVGatesColor = Color.Lime
        Dim theForm As Form1 = OpenForm("racetrack")
        theForm.layoutView.Location = Point.Empty
        theForm.layoutView.ClientSize = New Size(220, 220)
        ' Tree is selected, so its mark takes LVSelectColor instead of LVPieceColor.
        theForm.ShowPiece(Piece(theForm, "Tree"))
        ' The pieces stand at -50 and 50 around the origin: 2 pixels a unit, a margin of 10, north up.
        Using View As New Bitmap(220, 220)
            theForm.layoutView.DrawToBitmap(View, New Rectangle(0, 0, 220, 220))
            ' FitView centres on 0,0 at 2 pixels a unit, so Flag's ToView(-50, 50) is (110 - 100,
            ' 110 - 100) = (10, 10); the other corners hold the gates Start (Id 4) and Gate (Id 9)
            ' and the selected Tree. The 10-unit grid lines also fall on 10 and 210, but pieces
            ' are drawn last, so each 7-pixel mark covers its pixel.
            Assert.Equal(Color.Blue.ToArgb, View.GetPixel(10, 10).ToArgb)
            Assert.Equal(Color.Lime.ToArgb, View.GetPixel(10, 210).ToArgb)
            Assert.Equal(Color.Lime.ToArgb, View.GetPixel(210, 10).ToArgb)
            Assert.Equal(Color.Red.ToArgb, View.GetPixel(210, 210).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub Label5ShowsTheWorldCoordinatesUnderThePointer()
        Dim theForm As Form1 = OpenForm("racetrack")
        theForm.layoutView.ClientSize = New Size(220, 220)
        ' ShowCoordinates inverts ToView: X = 0 + (10 - 110) / 2 = -50 and Y = 0 - (10 - 110) / 2
        ' = 50.
        theForm.ShowCoordinates(New Point(10, 10))
        ' Format follows the current culture, so the expected text is built with it too.
        Assert.Equal("X: " & Format(-50, "0.0") & "  Y: " & Format(50, "0.0"), theForm.Label5.Text)
    End Sub

    <Fact>
    Public Sub CatalogPictureFollowsTheZoneAndTheSelectedPiece()
        Dim theForm As Form1 = OpenForm("racetrack")
        Assert.Equal(theForm.theLayout.Zone.CatalogImageURL, theForm.CatalogPicture.ImageLocation)
        theForm.ShowPiece(Piece(theForm, "Flag"))
        ' The piece's picture waits until the zone's has failed to load.
        Dim Waited As Stopwatch = Stopwatch.StartNew()
        Do Until theForm.CatalogPicture.ImageLocation.EndsWith("0.jpg") OrElse Waited.ElapsedMilliseconds > 10000
            ' DoEvents lets LoadCompleted run on this thread and start the pending load; the
            ' 10-second limit keeps the test from hanging if that never happens.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.Equal("http://webapps.prod.there.com/catalog/media/1024460.jpg", theForm.CatalogPicture.ImageLocation)
    End Sub

    <Fact>
    Public Sub HelpShowsItsText()
        Using theHelp As New Help1
            Assert.Contains("File > Open", theHelp.RichTextBox1.Text)
        End Using
    End Sub
End Class
