<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.ZoneList = New System.Windows.Forms.ListView
        Me.ZoneFieldColumn = New System.Windows.Forms.ColumnHeader
        Me.ZoneValueColumn = New System.Windows.Forms.ColumnHeader
        Me.Label2 = New System.Windows.Forms.Label
        Me.PilotList = New System.Windows.Forms.ListView
        Me.PilotFieldColumn = New System.Windows.Forms.ColumnHeader
        Me.PilotValueColumn = New System.Windows.Forms.ColumnHeader
        Me.Label3 = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.PieceGrid = New System.Windows.Forms.DataGridView
        Me.FieldColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label4 = New System.Windows.Forms.Label
        Me.GatesTextBox = New System.Windows.Forms.TextBox
        Me.CatalogPicture = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.layoutView = New System.Windows.Forms.PictureBox
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PieceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CatalogPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.OpenToolStripMenuItem.Text = "&Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.SaveToolStripMenuItem.Text = "&Save..."
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "&Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Layout files (*.xml)|*.xml|All files (*.*)|*.*"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Layout files (*.xml)|*.xml|All files (*.*)|*.*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Zone:"
        '
        'ZoneList
        '
        Me.ZoneList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ZoneFieldColumn, Me.ZoneValueColumn})
        Me.ZoneList.FullRowSelect = True
        Me.ZoneList.Location = New System.Drawing.Point(12, 49)
        Me.ZoneList.Name = "ZoneList"
        Me.ZoneList.Size = New System.Drawing.Size(300, 150)
        Me.ZoneList.TabIndex = 2
        Me.ZoneList.UseCompatibleStateImageBehavior = False
        Me.ZoneList.View = System.Windows.Forms.View.Details
        '
        'ZoneFieldColumn
        '
        Me.ZoneFieldColumn.Text = "Field"
        Me.ZoneFieldColumn.Width = 80
        '
        'ZoneValueColumn
        '
        Me.ZoneValueColumn.Text = "Value"
        Me.ZoneValueColumn.Width = 200
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Pilot:"
        '
        'PilotList
        '
        Me.PilotList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PilotFieldColumn, Me.PilotValueColumn})
        Me.PilotList.FullRowSelect = True
        Me.PilotList.Location = New System.Drawing.Point(12, 222)
        Me.PilotList.Name = "PilotList"
        Me.PilotList.Size = New System.Drawing.Size(300, 95)
        Me.PilotList.TabIndex = 4
        Me.PilotList.UseCompatibleStateImageBehavior = False
        Me.PilotList.View = System.Windows.Forms.View.Details
        '
        'PilotFieldColumn
        '
        Me.PilotFieldColumn.Text = "Field"
        Me.PilotFieldColumn.Width = 80
        '
        'PilotValueColumn
        '
        Me.PilotValueColumn.Text = "Value"
        Me.PilotValueColumn.Width = 200
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 324)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Pieces:"
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(12, 340)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(300, 328)
        Me.TreeView1.TabIndex = 6
        '
        'PieceGrid
        '
        Me.PieceGrid.AllowUserToAddRows = False
        Me.PieceGrid.AllowUserToDeleteRows = False
        Me.PieceGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PieceGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FieldColumn, Me.ValueColumn})
        Me.PieceGrid.Location = New System.Drawing.Point(318, 49)
        Me.PieceGrid.Name = "PieceGrid"
        Me.PieceGrid.RowHeadersVisible = False
        Me.PieceGrid.Size = New System.Drawing.Size(260, 330)
        Me.PieceGrid.TabIndex = 7
        '
        'FieldColumn
        '
        Me.FieldColumn.HeaderText = "Field"
        Me.FieldColumn.Name = "FieldColumn"
        Me.FieldColumn.ReadOnly = True
        Me.FieldColumn.Width = 100
        '
        'ValueColumn
        '
        Me.ValueColumn.HeaderText = "Value"
        Me.ValueColumn.Name = "ValueColumn"
        Me.ValueColumn.Width = 150
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(318, 386)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Race gates:"
        '
        'GatesTextBox
        '
        Me.GatesTextBox.Enabled = False
        Me.GatesTextBox.Location = New System.Drawing.Point(318, 402)
        Me.GatesTextBox.Name = "GatesTextBox"
        Me.GatesTextBox.Size = New System.Drawing.Size(260, 20)
        Me.GatesTextBox.TabIndex = 9
        '
        'CatalogPicture
        '
        Me.CatalogPicture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CatalogPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CatalogPicture.Location = New System.Drawing.Point(318, 430)
        Me.CatalogPicture.Name = "CatalogPicture"
        Me.CatalogPicture.Size = New System.Drawing.Size(260, 238)
        Me.CatalogPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CatalogPicture.TabIndex = 12
        Me.CatalogPicture.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(587, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 10
        '
        'layoutView
        '
        Me.layoutView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.layoutView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.layoutView.Location = New System.Drawing.Point(584, 49)
        Me.layoutView.Name = "layoutView"
        Me.layoutView.Size = New System.Drawing.Size(404, 619)
        Me.layoutView.TabIndex = 11
        Me.layoutView.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.layoutView)
        Me.Controls.Add(Me.CatalogPicture)
        Me.Controls.Add(Me.GatesTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PieceGrid)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PilotList)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ZoneList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Advanced Layout Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PieceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CatalogPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ZoneList As System.Windows.Forms.ListView
    Friend WithEvents ZoneFieldColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ZoneValueColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PilotList As System.Windows.Forms.ListView
    Friend WithEvents PilotFieldColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents PilotValueColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents PieceGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FieldColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GatesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CatalogPicture As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents layoutView As System.Windows.Forms.PictureBox
End Class
