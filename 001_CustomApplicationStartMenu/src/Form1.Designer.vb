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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnStart = New System.Windows.Forms.ToolStripButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CustomStartMenu1 = New CustomApplicationStartMenu.CustomStartMenu()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnStart})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 383)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(459, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnStart
        '
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(51, 22)
        Me.btnStart.Text = "Start"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Besteck.PNG")
        Me.ImageList1.Images.SetKeyName(1, "DocSearch.PNG")
        Me.ImageList1.Images.SetKeyName(2, "MyDocuments.PNG")
        Me.ImageList1.Images.SetKeyName(3, "Settings.PNG")
        Me.ImageList1.Images.SetKeyName(4, "Close.PNG")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.LightYellow
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(255, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'CustomStartMenu1
        '
        Me.CustomStartMenu1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CustomStartMenu1.BackColor = System.Drawing.Color.LightYellow
        Me.CustomStartMenu1.BorderStyle3D = CustomApplicationStartMenu.CustomStartMenu.e3DBorderStyle.Flat
        Me.CustomStartMenu1.BottomAreaBorderStyle3D = CustomApplicationStartMenu.CustomStartMenu.e3DBorderStyle.Flat
        Me.CustomStartMenu1.BottomAreaFont = New System.Drawing.Font("Arial", 10.0!)
        Me.CustomStartMenu1.BottomAreaGradientColor1 = System.Drawing.Color.Gold
        Me.CustomStartMenu1.BottomAreaGradientColor2 = System.Drawing.Color.DarkGoldenrod
        Me.CustomStartMenu1.BottomAreaGradientOrientation = CustomApplicationStartMenu.CustomStartMenu.eGradientOrientation.Vertical
        Me.CustomStartMenu1.BottomAreaImage = Nothing
        Me.CustomStartMenu1.BottomAreaRect = New System.Drawing.Rectangle(5, 285, 239, 29)
        Me.CustomStartMenu1.BottomAreaText = "#"
        Me.CustomStartMenu1.BottomAreaTextForeColor = System.Drawing.Color.Black
        Me.CustomStartMenu1.CurrentMenuIndex = -1
        Me.CustomStartMenu1.CurrentMenuMouseDown = False
        Me.CustomStartMenu1.CurrentMenuRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.CustomStartMenu1.CurrentMenuText = ""
        Me.CustomStartMenu1.DisabledMenuForeColor = System.Drawing.Color.White
        Me.CustomStartMenu1.DisabledMenuGradientColor1 = System.Drawing.Color.LightGray
        Me.CustomStartMenu1.DisabledMenuGradientColor2 = System.Drawing.Color.DarkGray
        Me.CustomStartMenu1.DisabledMenuIndex = -1
        Me.CustomStartMenu1.ImageList = Me.ImageList1
        Me.CustomStartMenu1.Location = New System.Drawing.Point(0, 60)
        Me.CustomStartMenu1.MenuCount = 2
        Me.CustomStartMenu1.MenuFont = New System.Drawing.Font("Arial", 10.0!)
        Me.CustomStartMenu1.MenuFontMouseMove = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomStartMenu1.MenuForeColor = System.Drawing.Color.Black
        Me.CustomStartMenu1.MenuForeColorMouseMove = System.Drawing.Color.White
        Me.CustomStartMenu1.MenuGradientColor1 = System.Drawing.Color.LightSeaGreen
        Me.CustomStartMenu1.MenuGradientColor2 = System.Drawing.Color.PaleTurquoise
        Me.CustomStartMenu1.MenuGradientColorMouseMove1 = System.Drawing.Color.White
        Me.CustomStartMenu1.MenuGradientColorMouseMove2 = System.Drawing.Color.Black
        Me.CustomStartMenu1.MenuGradientOrientation = CustomApplicationStartMenu.CustomStartMenu.eGradientOrientation.Vertical
        Me.CustomStartMenu1.MenuGradientOrientationMouseMove = CustomApplicationStartMenu.CustomStartMenu.eGradientOrientation.Vertical
        Me.CustomStartMenu1.MenuImageSize = 20
        Me.CustomStartMenu1.MenuTextArray = ""
        Me.CustomStartMenu1.MenuTextArrayDelimitor = ","
        Me.CustomStartMenu1.Name = "CustomStartMenu1"
        Me.CustomStartMenu1.Padding = New System.Windows.Forms.Padding(5)
        Me.CustomStartMenu1.SideBarBorderStyle3D = CustomApplicationStartMenu.CustomStartMenu.e3DBorderStyle.Flat
        Me.CustomStartMenu1.SideBarGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.CustomStartMenu1.SideBarGradientColor2 = System.Drawing.Color.DarkGray
        Me.CustomStartMenu1.SideBarGradientOrientation = CustomApplicationStartMenu.CustomStartMenu.eGradientOrientation.Horizontal
        Me.CustomStartMenu1.SideBarRect = New System.Drawing.Rectangle(5, 39, 28, 245)
        Me.CustomStartMenu1.SideBarWidth = 28
        Me.CustomStartMenu1.Size = New System.Drawing.Size(249, 319)
        Me.CustomStartMenu1.TabIndex = 1
        Me.CustomStartMenu1.TopAreaBorderStyle3D = CustomApplicationStartMenu.CustomStartMenu.e3DBorderStyle.Flat
        Me.CustomStartMenu1.TopAreaFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomStartMenu1.TopAreaForeColor = System.Drawing.Color.Black
        Me.CustomStartMenu1.TopAreaGradientColor1 = System.Drawing.Color.DarkGoldenrod
        Me.CustomStartMenu1.TopAreaGradientColor2 = System.Drawing.Color.Gold
        Me.CustomStartMenu1.TopAreaGradientOrientation = CustomApplicationStartMenu.CustomStartMenu.eGradientOrientation.Vertical
        Me.CustomStartMenu1.TopAreaImage = Nothing
        Me.CustomStartMenu1.TopAreaImageRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.CustomStartMenu1.TopAreaRect = New System.Drawing.Rectangle(5, 5, 239, 33)
        Me.CustomStartMenu1.TopAreaText = ""
        Me.CustomStartMenu1.UseTopAreaImageClickEvent = True
        Me.CustomStartMenu1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 408)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CustomStartMenu1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents CustomStartMenu1 As CustomApplicationStartMenu.CustomStartMenu
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
