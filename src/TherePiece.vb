''' <summary>
''' Holds one layout piece as loadLayout reads it, plus a derived catalog image address and
''' tree-view links (IsAChild, ParentTreeNode, PieceTreeNode) that loading never sets.
''' </summary>
Public Class TherePiece
    Public PieceNum As String
    Public Version As String
    Public PosX As Double
    Public PosY As Double
    Public PosZ As Double
    Public Hdg As Double
    Public Name As String
    Public ClassId As String
    Public LayoutClassId As String
    Public Droppable As Integer
    Public ScriptId As String
    Public Poid As String
    Public Id As Integer
    Public ParentId As Integer
    Public ParentNodeIndex As Integer
    Public CatalogImageURL As String
    Public IsAChild As Boolean
    Public ParentTreeNode As Windows.Forms.TreeNode
    Public PieceTreeNode As Windows.Forms.TreeNode
End Class
