' Loads a layout XML document into a zone, a pilot, a list of pieces and a list of race gate
' entries, and later writes the piece values and gates back into a document. The four public
' fields are the shared state: loadLayout fills them and saveLayout reads them. saveLayout only
' overwrites text of nodes that already exist, finding each piece node by the element name stored
' at load, so it expects a document shaped like the one loaded. Zone and pilot values are never
' written back.
Imports System.Xml

Public Class ThereLayout
    Public Zone As New ThereZone
    Public Pilot As New TherePilot
    ''' <summary>
    ''' Filled in document order. loadLayout appends without clearing, so loading twice duplicates
    ''' every piece.
    ''' </summary>
    Public Pieces As New List(Of TherePiece)
    ''' <summary>
    ''' Gate entries from the comma list, with the trailing empty entry removed.
    ''' </summary>
    Public RaceLogic As New List(Of String)

    ''' <summary>
    ''' If /Layout/Zone, /Layout/Pilot or /Layout/Pieces is absent, SelectSingleNode returns Nothing
    ''' and the following loop throws. Unknown child elements are ignored, and a repeated element
    ''' overwrites the earlier value.
    ''' </summary>
    Public Sub loadLayout(ByVal LoadedXMLDocument As XmlDocument)
        Dim ZoneNode As XmlNode = LoadedXMLDocument.SelectSingleNode("/Layout/Zone")
        For Each ChildNode As XmlNode In ZoneNode.ChildNodes
            Select Case ChildNode.Name
                Case Is = "Doid"
                    Me.Zone.Doid = ChildNode.InnerText
                Case Is = "Name"
                    Me.Zone.Name = ChildNode.InnerText
                Case Is = "Location"
                    Me.Zone.Location = ChildNode.InnerText
                Case Is = "KitType"
                    Me.Zone.KitType = ChildNode.InnerText
                    ' The match is case-sensitive, so a KitType containing "race" marks a race
                    ' zone but one containing only "Race" does not.
                    If ChildNode.InnerText.Contains("race") Then
                        Me.Zone.isRaceZone = True
                    Else
                        Me.Zone.isRaceZone = False
                    End If
                Case Is = "KitScript"
                    Me.Zone.KitScript = ChildNode.InnerText
                Case Is = "Hdg"
                    ' Numbers are read, and saveLayout writes them back, with a dot for the decimal
                    ' point whatever the current culture.
                    Me.Zone.Hdg = Double.Parse(ChildNode.InnerText, CultureInfo.InvariantCulture)
                Case Is = "Pitch"
                    Me.Zone.Pitch = Double.Parse(ChildNode.InnerText, CultureInfo.InvariantCulture)
            End Select
        Next
        ' The zone image address is fixed and does not depend on any zone field.
        Me.Zone.CatalogImageURL = "http://webapps.prod.there.com/catalog/media/1024464_portazone_large.jpg"
        Dim PilotNode As XmlNode = LoadedXMLDocument.SelectSingleNode("/Layout/Pilot")
        For Each ChildNode As XmlNode In PilotNode.ChildNodes
            Select Case ChildNode.Name
                Case Is = "Pos"
                    ' Pos holds three comma-separated numbers in X, Z, Y order, so "1.5,2,3" gives
                    ' PosX 1.5, PosZ 2, PosY 3. Fewer than three parts throws
                    ' IndexOutOfRangeException.
                    Dim strs() As String = ChildNode.InnerText.Split(","c)
                    Me.Pilot.PosX = Double.Parse(strs(0), CultureInfo.InvariantCulture)
                    Me.Pilot.PosZ = Double.Parse(strs(1), CultureInfo.InvariantCulture)
                    Me.Pilot.PosY = Double.Parse(strs(2), CultureInfo.InvariantCulture)
                Case Is = "Hdg"
                    Me.Pilot.Hdg = Double.Parse(ChildNode.InnerText, CultureInfo.InvariantCulture)
                Case Is = "Pitch"
                    Me.Pilot.Pitch = Double.Parse(ChildNode.InnerText, CultureInfo.InvariantCulture)
                Case Is = "relPos"
                    Dim strs() As String = ChildNode.InnerText.Split(","c)
                    Me.Pilot.relPosX = Double.Parse(strs(0), CultureInfo.InvariantCulture)
                    Me.Pilot.relPosZ = Double.Parse(strs(1), CultureInfo.InvariantCulture)
                    Me.Pilot.relPosY = Double.Parse(strs(2), CultureInfo.InvariantCulture)
            End Select
        Next
        Dim PiecesNode As XmlNode = LoadedXMLDocument.SelectSingleNode("/Layout/Pieces")
        For Each ChildNode As XmlNode In PiecesNode.ChildNodes
            ' Every child of Pieces except NumPieces is treated as a piece. Its element name is
            ' kept as PieceNum so saveLayout can find the same node again by path.
            If Not ChildNode.Name = "NumPieces" Then
                Dim thePiece As New TherePiece
                thePiece.PieceNum = ChildNode.Name
                For Each ChildNode2 As XmlNode In ChildNode.ChildNodes
                    Select Case ChildNode2.Name
                        Case Is = "Version"
                            thePiece.Version = ChildNode2.InnerText
                        Case Is = "Pos"
                            Dim strs() As String = ChildNode2.InnerText.Split(","c)
                            thePiece.PosX = Double.Parse(strs(0), CultureInfo.InvariantCulture)
                            thePiece.PosZ = Double.Parse(strs(1), CultureInfo.InvariantCulture)
                            thePiece.PosY = Double.Parse(strs(2), CultureInfo.InvariantCulture)
                        Case Is = "Hdg"
                            thePiece.Hdg = Double.Parse(ChildNode2.InnerText, CultureInfo.InvariantCulture)
                        Case Is = "Name"
                            thePiece.Name = ChildNode2.InnerText
                        Case Is = "ClassId"
                            thePiece.ClassId = ChildNode2.InnerText
                        Case Is = "LayoutClassId"
                            thePiece.LayoutClassId = ChildNode2.InnerText
                        Case Is = "Droppable"
                            ' CInt throws on text that is not numeric, which aborts the whole
                            ' load.
                            thePiece.Droppable = CInt(ChildNode2.InnerText)
                        Case Is = "ScriptId"
                            thePiece.ScriptId = ChildNode2.InnerText
                        Case Is = "Poid"
                            thePiece.Poid = ChildNode2.InnerText
                        Case Is = "Id"
                            thePiece.Id = CInt(ChildNode2.InnerText)
                        Case Is = "ParentId"
                            thePiece.ParentId = CInt(ChildNode2.InnerText)
                        Case Is = "ParentNodeIndex"
                            thePiece.ParentNodeIndex = CInt(ChildNode2.InnerText)
                    End Select
                Next
                ' The image name is ClassId without its first three characters, so ClassId
                ' "abc123" gives "123.jpg". A missing ClassId element leaves it Nothing, and a
                ' value shorter than three characters makes Substring throw.
                thePiece.CatalogImageURL = "http://webapps.prod.there.com/catalog/media/" & thePiece.ClassId.Substring(3) & ".jpg"
                Me.Pieces.Add(thePiece)
            End If
        Next
        If Me.Zone.isRaceZone = True Then
            Try
                ' Gates are read only for race zones. If the node is missing, the exception is
                ' swallowed and RaceLogic stays as it was.
                Dim LogicNode As XmlNode = LoadedXMLDocument.SelectSingleNode("/Layout/Logic/race/Gates")
                Me.RaceLogic.AddRange(LogicNode.InnerText.Split(","c))
                ' The gate text ends with a comma, so Split yields a final empty entry: "g1,g2,"
                ' becomes {"g1","g2",""}, and removing the last item leaves {"g1","g2"}.
                Me.RaceLogic.RemoveAt(Me.RaceLogic.Count - 1)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only pieces in the list are written. Each is found by "/Layout/Pieces/" plus PieceNum, and a
    ''' node that is not found makes the inner loop throw. Child elements the piece node lacks are
    ''' not created.
    ''' </summary>
    Public Sub saveLayout(ByVal loadedXMLdocument As XmlDocument)

        For Each thePiece As TherePiece In Me.Pieces
            Dim PieceNode As XmlNode = loadedXMLdocument.SelectSingleNode("/Layout/Pieces/" & thePiece.PieceNum)
            For Each ChildNode As XmlNode In PieceNode.ChildNodes
                Select Case ChildNode.Name
                    Case Is = "Version"
                        ChildNode.InnerText = thePiece.Version
                    Case Is = "Pos"
                        ' Written in the same X, Z, Y order that loadLayout reads, so a load
                        ' followed by a save keeps coordinates in their places.
                        ChildNode.InnerText = String.Format(CultureInfo.InvariantCulture, "{0},{1},{2}", thePiece.PosX, thePiece.PosZ, thePiece.PosY)
                    Case Is = "Hdg"
                        ChildNode.InnerText = thePiece.Hdg.ToString(CultureInfo.InvariantCulture)
                    Case Is = "Name"
                        ChildNode.InnerText = thePiece.Name
                    Case Is = "ClassId"
                        ChildNode.InnerText = thePiece.ClassId
                    Case Is = "LayoutClassId"
                        ChildNode.InnerText = thePiece.LayoutClassId
                    Case Is = "Droppable"
                        ChildNode.InnerText = CStr(thePiece.Droppable)
                    Case Is = "ScriptId"
                        ChildNode.InnerText = thePiece.ScriptId
                    Case Is = "Poid"
                        ChildNode.InnerText = thePiece.Poid
                    Case Is = "Id"
                        ChildNode.InnerText = CStr(thePiece.Id)
                    Case Is = "ParentId"
                        ChildNode.InnerText = CStr(thePiece.ParentId)
                    Case Is = "ParentNodeIndex"
                        ChildNode.InnerText = CStr(thePiece.ParentNodeIndex)
                End Select
            Next
        Next

        ' Rebuilds the gate text with a comma after every entry, the form loadLayout strips:
        ' {"g1","g2"} becomes "g1,g2,". An empty list writes an empty string. A missing Gates node
        ' is swallowed and the document is left unchanged.
        If Me.Zone.isRaceZone Then
            Try
                Dim StB As New System.Text.StringBuilder
                For Each line As String In Me.RaceLogic
                    StB.Append(line & ",")
                Next
                Dim LogicNode As XmlNode = loadedXMLdocument.SelectSingleNode("/Layout/Logic/race/Gates")
                LogicNode.InnerText = StB.ToString
            Catch
            End Try
        End If

    End Sub

End Class
