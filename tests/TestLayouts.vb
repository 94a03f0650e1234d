''' <summary>
''' A small layout: Piece0 (Flag) is a child of Piece2 (Gate) and stands before it; the gates are
''' Start (Id 4) and Gate (Id 9).
''' </summary>
Module TestLayouts
    Function LayoutXml(ByVal KitType As String) As String
        Dim Pieces As New System.Text.StringBuilder
        Dim Rows(,) As String = {{"-50,0,50", "Flag", "7", "9"}, {"-50,0,-50", "Start", "4", "0"}, _
            {"50,0,50", "Gate", "9", "0"}, {"50,0,-50", "Tree", "11", "0"}}
        For i As Integer = 0 To 3
            Pieces.AppendFormat("<Piece{0}><Version>1</Version><Pos>{1}</Pos><Hdg>0</Hdg><Name>{2}</Name>" & _
                "<ClassId>abc102446{0}</ClassId><LayoutClassId>1</LayoutClassId><Droppable>1</Droppable>" & _
                "<ScriptId>0</ScriptId><Poid>p{0}</Poid><Id>{3}</Id><ParentId>{4}</ParentId>" & _
                "<ParentNodeIndex>0</ParentNodeIndex></Piece{0}>", i, Rows(i, 0), Rows(i, 1), Rows(i, 2), Rows(i, 3))
        Next
        Return "<Layout><Zone><Doid>123</Doid><Name>Test Track</Name><Location>Here</Location>" & _
            "<KitType>" & KitType & "</KitType><KitScript>kit</KitScript><Hdg>90</Hdg><Pitch>0</Pitch></Zone>" & _
            "<Pilot><Pos>1,2,3</Pos><Hdg>45</Hdg><Pitch>0</Pitch><relPos>4,5,6</relPos></Pilot>" & _
            "<Pieces><NumPieces>4</NumPieces>" & Pieces.ToString & "</Pieces>" & _
            "<Logic><race><Gates>4,9,</Gates></race></Logic></Layout>"
    End Function

    Function WriteLayout(ByVal Xml As String) As String
        Dim FileName As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(FileName, Xml)
        Return FileName
    End Function

    Function OpenForm(ByVal KitType As String) As Form1
        ' Catalog pictures go to this machine, where nothing listens at port 1, and fail at once.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
        Dim theForm As New Form1
        theForm.OpenLayout(WriteLayout(LayoutXml(KitType)))
        Return theForm
    End Function
End Module
