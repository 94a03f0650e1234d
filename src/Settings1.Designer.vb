<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings1))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GatesColor = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CoordColor = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TrackColor = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ZoneColor = New System.Windows.Forms.PictureBox
        Me.GridColor = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CompassColor = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SelectColor = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PieceColor = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BackgroundColor = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.GatesColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CoordColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoneColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompassColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PieceColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackgroundColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Background:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.GatesColor)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.CoordColor)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TrackColor)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ZoneColor)
        Me.GroupBox1.Controls.Add(Me.GridColor)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CompassColor)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.SelectColor)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.PieceColor)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.BackgroundColor)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(29, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(146, 245)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Layout View Colors"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(56, 190)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Gates:"
        '
        'GatesColor
        '
        Me.GatesColor.BackColor = System.Drawing.Color.White
        Me.GatesColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GatesColor.Location = New System.Drawing.Point(94, 188)
        Me.GatesColor.Name = "GatesColor"
        Me.GatesColor.Size = New System.Drawing.Size(18, 18)
        Me.GatesColor.TabIndex = 16
        Me.GatesColor.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(28, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Coordinates:"
        '
        'CoordColor
        '
        Me.CoordColor.BackColor = System.Drawing.Color.White
        Me.CoordColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CoordColor.Location = New System.Drawing.Point(94, 210)
        Me.CoordColor.Name = "CoordColor"
        Me.CoordColor.Size = New System.Drawing.Size(18, 18)
        Me.CoordColor.TabIndex = 14
        Me.CoordColor.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(56, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Track:"
        '
        'TrackColor
        '
        Me.TrackColor.BackColor = System.Drawing.Color.White
        Me.TrackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrackColor.Location = New System.Drawing.Point(94, 165)
        Me.TrackColor.Name = "TrackColor"
        Me.TrackColor.Size = New System.Drawing.Size(18, 18)
        Me.TrackColor.TabIndex = 12
        Me.TrackColor.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(59, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Zone:"
        '
        'ZoneColor
        '
        Me.ZoneColor.BackColor = System.Drawing.Color.White
        Me.ZoneColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ZoneColor.Location = New System.Drawing.Point(94, 141)
        Me.ZoneColor.Name = "ZoneColor"
        Me.ZoneColor.Size = New System.Drawing.Size(18, 18)
        Me.ZoneColor.TabIndex = 10
        Me.ZoneColor.TabStop = False
        '
        'GridColor
        '
        Me.GridColor.BackColor = System.Drawing.Color.White
        Me.GridColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GridColor.Location = New System.Drawing.Point(94, 117)
        Me.GridColor.Name = "GridColor"
        Me.GridColor.Size = New System.Drawing.Size(18, 18)
        Me.GridColor.TabIndex = 9
        Me.GridColor.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(65, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Grid:"
        '
        'CompassColor
        '
        Me.CompassColor.BackColor = System.Drawing.Color.White
        Me.CompassColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompassColor.Location = New System.Drawing.Point(94, 94)
        Me.CompassColor.Name = "CompassColor"
        Me.CompassColor.Size = New System.Drawing.Size(18, 18)
        Me.CompassColor.TabIndex = 7
        Me.CompassColor.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Compass:"
        '
        'SelectColor
        '
        Me.SelectColor.BackColor = System.Drawing.Color.White
        Me.SelectColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SelectColor.Location = New System.Drawing.Point(94, 71)
        Me.SelectColor.Name = "SelectColor"
        Me.SelectColor.Size = New System.Drawing.Size(18, 18)
        Me.SelectColor.TabIndex = 5
        Me.SelectColor.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Selected:"
        '
        'PieceColor
        '
        Me.PieceColor.BackColor = System.Drawing.Color.White
        Me.PieceColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PieceColor.Location = New System.Drawing.Point(94, 47)
        Me.PieceColor.Name = "PieceColor"
        Me.PieceColor.Size = New System.Drawing.Size(18, 18)
        Me.PieceColor.TabIndex = 3
        Me.PieceColor.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(56, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Piece:"
        '
        'BackgroundColor
        '
        Me.BackgroundColor.BackColor = System.Drawing.Color.White
        Me.BackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BackgroundColor.Location = New System.Drawing.Point(94, 23)
        Me.BackgroundColor.Name = "BackgroundColor"
        Me.BackgroundColor.Size = New System.Drawing.Size(18, 18)
        Me.BackgroundColor.TabIndex = 1
        Me.BackgroundColor.TabStop = False
        '
        'Settings1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(206, 275)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Settings1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GatesColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CoordColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoneColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompassColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PieceColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackgroundColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BackgroundColor As System.Windows.Forms.PictureBox
    Friend WithEvents SelectColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PieceColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CompassColor As System.Windows.Forms.PictureBox
    Friend WithEvents GridColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ZoneColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TrackColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CoordColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GatesColor As System.Windows.Forms.PictureBox
End Class
