''' <summary>
''' Checks ThereLayout.loadLayout and saveLayout on the document that LayoutXml builds. Each Pos is
''' read as X, Z, Y, so the pilot's 1,2,3 becomes PosX 1, PosY 3, PosZ 2, and NumPieces is not
''' counted among the four pieces. Under de-DE, whose decimal point is a comma, -50.5 still loads
''' and is written back with a dot. For a plaza zone, RaceLogic starts empty, and saving leaves the
''' document's Gates as they were even after a gate is added.
''' </summary>
Public Class ThereLayoutTests
    <Fact>
    Public Sub LoadReadsXZYSkipsNumPiecesAndDropsTheGatesTrailingComma()
        Dim theDocument As New XmlDocument
        theDocument.LoadXml(LayoutXml("racetrack"))
        Dim theLayout As New ThereLayout
        theLayout.loadLayout(theDocument)
        Assert.Equal(New Double() {1, 3, 2}, New Double() {theLayout.Pilot.PosX, theLayout.Pilot.PosY, theLayout.Pilot.PosZ})
        Assert.Equal(4, theLayout.Pieces.Count)
        Assert.Equal(50, theLayout.Pieces(0).PosY)
        Assert.Equal(0, theLayout.Pieces(0).PosZ)
        Assert.Equal(New String() {"4", "9"}, theLayout.RaceLogic.ToArray())
        ' The file's decimal point is a dot in a culture that writes a comma, on load and on save.
        Dim OldCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            theDocument.LoadXml(LayoutXml("racetrack").Replace("-50,0,50", "-50.5,0,50"))
            theLayout = New ThereLayout
            theLayout.loadLayout(theDocument)
            Assert.Equal(-50.5, theLayout.Pieces(0).PosX)
            ' saveLayout writes into the document it is given, so the Pos read next is the one
            ' just written.
            theLayout.saveLayout(theDocument)
            Assert.Equal("-50.5,0,50", theDocument.SelectSingleNode("/Layout/Pieces/Piece0/Pos").InnerText)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = OldCulture
        End Try
    End Sub

    <Fact>
    Public Sub NonRaceZoneGatesAreUntouched()
        Dim theDocument As New XmlDocument
        theDocument.LoadXml(LayoutXml("plaza"))
        Dim theLayout As New ThereLayout
        theLayout.loadLayout(theDocument)
        Assert.Empty(theLayout.RaceLogic)
        theLayout.RaceLogic.Add("11")
        theLayout.saveLayout(theDocument)
        Assert.Equal("4,9,", theDocument.SelectSingleNode("/Layout/Logic/race/Gates").InnerText)
    End Sub
End Class
