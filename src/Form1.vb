''' <summary>
''' The main window. It opens a layout into a ThereLayout, shows its zone and pilot, lists its
''' pieces in the tree, edits the selected piece in the grid and saves the layout back.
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
        End If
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
            ShowFields(PilotList, "Pos", .PosX & "," & .PosZ & "," & .PosY, "Hdg", .Hdg, "Pitch", .Pitch, _
                "relPos", .relPosX & "," & .relPosZ & "," & .relPosY)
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
    End Sub

    ''' <summary>
    ''' Puts the value in the grid's row into the selected piece, through the same CDbl and CInt as
    ''' loadLayout. A value that isn't a number for a number field is refused: the old value comes
    ''' back and this returns False.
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
