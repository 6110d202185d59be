<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFarm
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        UserControl_Initialize()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            UserControl_Terminate()
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _stbMain_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NameLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _stbMain_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Type As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _stbMain_Panel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbMain As System.Windows.Forms.StatusStrip
    Friend WithEvents Chrom_CCCSep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chrom_CCCSep2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IonX_CCCSep2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chrom_Carousel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IonX_Carousel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chrom_Layer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chrom_Layer2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IonX_Layer2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chrom_CCCSep2Stream As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chrom_CarouselStream As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TriTContainer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents AllVar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Copy As System.Windows.Forms.ToolStripButton
    Friend WithEvents Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents Help As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ilsToolbar As System.Windows.Forms.ImageList
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents _cboBlock_0 As System.Windows.Forms.ComboBox
    Friend WithEvents _cboBlock_1 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmdBlock_0 As System.Windows.Forms.Button
    Friend WithEvents _cmdBlock_1 As System.Windows.Forms.Button
    Friend WithEvents _lblBlock_0 As System.Windows.Forms.Label
    Friend WithEvents _lblBlock_1 As System.Windows.Forms.Label
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents cboBlock As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Friend WithEvents cmdBlock As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Friend WithEvents lblBlock As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFarm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.stbMain = New System.Windows.Forms.StatusStrip
        Me._stbMain_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.NameLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me._stbMain_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Type = New System.Windows.Forms.ToolStripStatusLabel
        Me._stbMain_Panel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tbrMain = New System.Windows.Forms.ToolStrip
        Me.ilsToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.Form = New System.Windows.Forms.ToolStripSplitButton
        Me.Chrom_CCCSep = New System.Windows.Forms.ToolStripMenuItem
        Me.Chrom_CCCSep2 = New System.Windows.Forms.ToolStripMenuItem
        Me.IonX_CCCSep2 = New System.Windows.Forms.ToolStripMenuItem
        Me.Chrom_Carousel = New System.Windows.Forms.ToolStripMenuItem
        Me.IonX_Carousel = New System.Windows.Forms.ToolStripMenuItem
        Me.Chrom_Layer = New System.Windows.Forms.ToolStripMenuItem
        Me.Chrom_Layer2 = New System.Windows.Forms.ToolStripMenuItem
        Me.IonX_Layer2 = New System.Windows.Forms.ToolStripMenuItem
        Me.Chrom_CCCSep2Stream = New System.Windows.Forms.ToolStripMenuItem
        Me.Chrom_CarouselStream = New System.Windows.Forms.ToolStripMenuItem
        Me.TriTContainer = New System.Windows.Forms.ToolStripMenuItem
        Me.AllVar = New System.Windows.Forms.ToolStripButton
        Me.Copy = New System.Windows.Forms.ToolStripButton
        Me.Print = New System.Windows.Forms.ToolStripButton
        Me.Help = New System.Windows.Forms.ToolStripButton
        Me.picPrint = New System.Windows.Forms.PictureBox
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me._cboBlock_0 = New System.Windows.Forms.ComboBox
        Me._cboBlock_1 = New System.Windows.Forms.ComboBox
        Me._cmdBlock_0 = New System.Windows.Forms.Button
        Me._cmdBlock_1 = New System.Windows.Forms.Button
        Me._lblBlock_0 = New System.Windows.Forms.Label
        Me._lblBlock_1 = New System.Windows.Forms.Label
        Me.lblMain = New System.Windows.Forms.Label
        Me.cboBlock = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cmdBlock = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblBlock = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.stbMain.SuspendLayout()
        Me.tbrMain.SuspendLayout()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraMain.SuspendLayout()
        CType(Me.cboBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stbMain
        '
        Me.stbMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._stbMain_Panel1, Me.NameLabel, Me._stbMain_Panel3, Me.Type, Me._stbMain_Panel5})
        Me.stbMain.Location = New System.Drawing.Point(0, 315)
        Me.stbMain.Name = "stbMain"
        Me.stbMain.Size = New System.Drawing.Size(392, 25)
        Me.stbMain.TabIndex = 1
        '
        '_stbMain_Panel1
        '
        Me._stbMain_Panel1.AutoSize = False
        Me._stbMain_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._stbMain_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me._stbMain_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._stbMain_Panel1.Name = "_stbMain_Panel1"
        Me._stbMain_Panel1.Size = New System.Drawing.Size(31, 25)
        Me._stbMain_Panel1.Text = "Path:"
        Me._stbMain_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = False
        Me.NameLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.NameLabel.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.NameLabel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(53, 22)
        Me.NameLabel.Text = "Unknown"
        Me.NameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_stbMain_Panel3
        '
        Me._stbMain_Panel3.AutoSize = False
        Me._stbMain_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._stbMain_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me._stbMain_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._stbMain_Panel3.Name = "_stbMain_Panel3"
        Me._stbMain_Panel3.Size = New System.Drawing.Size(34, 25)
        Me._stbMain_Panel3.Text = "Type:"
        Me._stbMain_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Type
        '
        Me.Type.AutoSize = False
        Me.Type.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.Type.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.Type.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Type.Name = "Type"
        Me.Type.Size = New System.Drawing.Size(53, 22)
        Me.Type.Text = "Unknown"
        Me.Type.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_stbMain_Panel5
        '
        Me._stbMain_Panel5.AutoSize = False
        Me._stbMain_Panel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._stbMain_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me._stbMain_Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me._stbMain_Panel5.Name = "_stbMain_Panel5"
        Me._stbMain_Panel5.Size = New System.Drawing.Size(96, 25)
        Me._stbMain_Panel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbrMain
        '
        Me.tbrMain.CanOverflow = False
        Me.tbrMain.ImageList = Me.ilsToolbar
        Me.tbrMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Form, Me.AllVar, Me.Copy, Me.Print, Me.Help})
        Me.tbrMain.Location = New System.Drawing.Point(0, 0)
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.Size = New System.Drawing.Size(392, 40)
        Me.tbrMain.TabIndex = 0
        '
        'ilsToolbar
        '
        Me.ilsToolbar.ImageStream = CType(resources.GetObject("ilsToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsToolbar.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ilsToolbar.Images.SetKeyName(0, "Copy")
        Me.ilsToolbar.Images.SetKeyName(1, "Print")
        Me.ilsToolbar.Images.SetKeyName(2, "Help")
        Me.ilsToolbar.Images.SetKeyName(3, "Form")
        Me.ilsToolbar.Images.SetKeyName(4, "Configure")
        '
        'Form
        '
        Me.Form.AutoSize = False
        Me.Form.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chrom_CCCSep, Me.Chrom_CCCSep2, Me.IonX_CCCSep2, Me.Chrom_Carousel, Me.IonX_Carousel, Me.Chrom_Layer, Me.Chrom_Layer2, Me.IonX_Layer2, Me.Chrom_CCCSep2Stream, Me.Chrom_CarouselStream, Me.TriTContainer})
        Me.Form.ImageKey = "Configure"
        Me.Form.Name = "Form"
        Me.Form.Size = New System.Drawing.Size(64, 37)
        Me.Form.Text = "Forms"
        Me.Form.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Chrom_CCCSep
        '
        Me.Chrom_CCCSep.Name = "Chrom_CCCSep"
        Me.Chrom_CCCSep.Size = New System.Drawing.Size(149, 22)
        Me.Chrom_CCCSep.Tag = ""
        Me.Chrom_CCCSep.Text = "CCC Separator"
        Me.Chrom_CCCSep.Visible = False
        '
        'Chrom_CCCSep2
        '
        Me.Chrom_CCCSep2.Name = "Chrom_CCCSep2"
        Me.Chrom_CCCSep2.Size = New System.Drawing.Size(149, 22)
        Me.Chrom_CCCSep2.Tag = ""
        Me.Chrom_CCCSep2.Text = "CCC Separator"
        Me.Chrom_CCCSep2.Visible = False
        '
        'IonX_CCCSep2
        '
        Me.IonX_CCCSep2.Name = "IonX_CCCSep2"
        Me.IonX_CCCSep2.Size = New System.Drawing.Size(149, 22)
        Me.IonX_CCCSep2.Tag = ""
        Me.IonX_CCCSep2.Text = "CCC Separator"
        Me.IonX_CCCSep2.Visible = False
        '
        'Chrom_Carousel
        '
        Me.Chrom_Carousel.Name = "Chrom_Carousel"
        Me.Chrom_Carousel.Size = New System.Drawing.Size(149, 22)
        Me.Chrom_Carousel.Tag = ""
        Me.Chrom_Carousel.Text = "Carousel"
        Me.Chrom_Carousel.Visible = False
        '
        'IonX_Carousel
        '
        Me.IonX_Carousel.Name = "IonX_Carousel"
        Me.IonX_Carousel.Size = New System.Drawing.Size(149, 22)
        Me.IonX_Carousel.Tag = ""
        Me.IonX_Carousel.Text = "Carousel"
        Me.IonX_Carousel.Visible = False
        '
        'Chrom_Layer
        '
        Me.Chrom_Layer.Name = "Chrom_Layer"
        Me.Chrom_Layer.Size = New System.Drawing.Size(149, 22)
        Me.Chrom_Layer.Tag = ""
        Me.Chrom_Layer.Text = "Column"
        Me.Chrom_Layer.Visible = False
        '
        'Chrom_Layer2
        '
        Me.Chrom_Layer2.Name = "Chrom_Layer2"
        Me.Chrom_Layer2.Size = New System.Drawing.Size(149, 22)
        Me.Chrom_Layer2.Tag = ""
        Me.Chrom_Layer2.Text = "Column"
        Me.Chrom_Layer2.Visible = False
        '
        'IonX_Layer2
        '
        Me.IonX_Layer2.Name = "IonX_Layer2"
        Me.IonX_Layer2.Size = New System.Drawing.Size(149, 22)
        Me.IonX_Layer2.Tag = ""
        Me.IonX_Layer2.Text = "Column"
        Me.IonX_Layer2.Visible = False
        '
        'Chrom_CCCSep2Stream
        '
        Me.Chrom_CCCSep2Stream.Name = "Chrom_CCCSep2Stream"
        Me.Chrom_CCCSep2Stream.Size = New System.Drawing.Size(149, 22)
        Me.Chrom_CCCSep2Stream.Tag = ""
        Me.Chrom_CCCSep2Stream.Text = "Streams"
        Me.Chrom_CCCSep2Stream.Visible = False
        '
        'Chrom_CarouselStream
        '
        Me.Chrom_CarouselStream.Name = "Chrom_CarouselStream"
        Me.Chrom_CarouselStream.Size = New System.Drawing.Size(149, 22)
        Me.Chrom_CarouselStream.Tag = ""
        Me.Chrom_CarouselStream.Text = "Streams"
        Me.Chrom_CarouselStream.Visible = False
        '
        'TriTContainer
        '
        Me.TriTContainer.Name = "TriTContainer"
        Me.TriTContainer.Size = New System.Drawing.Size(149, 22)
        Me.TriTContainer.Tag = ""
        Me.TriTContainer.Text = "Triangle Theory"
        Me.TriTContainer.Visible = False
        '
        'AllVar
        '
        Me.AllVar.AutoSize = False
        Me.AllVar.ImageKey = "Form"
        Me.AllVar.Name = "AllVar"
        Me.AllVar.Size = New System.Drawing.Size(51, 37)
        Me.AllVar.Text = "Variables"
        Me.AllVar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AllVar.ToolTipText = "Display AllVariables table"
        '
        'Copy
        '
        Me.Copy.AutoSize = False
        Me.Copy.ImageKey = "Copy"
        Me.Copy.Name = "Copy"
        Me.Copy.Size = New System.Drawing.Size(51, 37)
        Me.Copy.Text = "Copy"
        Me.Copy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Copy.ToolTipText = "Copy current view"
        '
        'Print
        '
        Me.Print.AutoSize = False
        Me.Print.ImageKey = "Print"
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(51, 37)
        Me.Print.Text = "Print"
        Me.Print.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Print.ToolTipText = "Print current view"
        '
        'Help
        '
        Me.Help.AutoSize = False
        Me.Help.ImageKey = "Help"
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(51, 37)
        Me.Help.Text = "Help"
        Me.Help.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Help.ToolTipText = "Display help"
        '
        'picPrint
        '
        Me.picPrint.BackColor = System.Drawing.SystemColors.Window
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPrint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPrint.Location = New System.Drawing.Point(320, 92)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPrint.Size = New System.Drawing.Size(57, 53)
        Me.picPrint.TabIndex = 2
        Me.picPrint.TabStop = False
        Me.picPrint.Visible = False
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me._cboBlock_0)
        Me.fraMain.Controls.Add(Me._cboBlock_1)
        Me.fraMain.Controls.Add(Me._cmdBlock_0)
        Me.fraMain.Controls.Add(Me._cmdBlock_1)
        Me.fraMain.Controls.Add(Me._lblBlock_0)
        Me.fraMain.Controls.Add(Me._lblBlock_1)
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(0, 40)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(305, 213)
        Me.fraMain.TabIndex = 4
        Me.fraMain.TabStop = False
        Me.fraMain.Visible = False
        '
        '_cboBlock_0
        '
        Me._cboBlock_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboBlock_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboBlock_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBlock.SetIndex(Me._cboBlock_0, CType(0, Short))
        Me._cboBlock_0.Location = New System.Drawing.Point(56, 20)
        Me._cboBlock_0.Name = "_cboBlock_0"
        Me._cboBlock_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboBlock_0.Size = New System.Drawing.Size(97, 21)
        Me._cboBlock_0.Sorted = True
        Me._cboBlock_0.TabIndex = 8
        '
        '_cboBlock_1
        '
        Me._cboBlock_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboBlock_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboBlock_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBlock.SetIndex(Me._cboBlock_1, CType(1, Short))
        Me._cboBlock_1.Location = New System.Drawing.Point(56, 48)
        Me._cboBlock_1.Name = "_cboBlock_1"
        Me._cboBlock_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboBlock_1.Size = New System.Drawing.Size(97, 21)
        Me._cboBlock_1.Sorted = True
        Me._cboBlock_1.TabIndex = 7
        '
        '_cmdBlock_0
        '
        Me._cmdBlock_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBlock_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBlock_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBlock.SetIndex(Me._cmdBlock_0, CType(0, Short))
        Me._cmdBlock_0.Location = New System.Drawing.Point(160, 20)
        Me._cmdBlock_0.Name = "_cmdBlock_0"
        Me._cmdBlock_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBlock_0.Size = New System.Drawing.Size(85, 21)
        Me._cmdBlock_0.TabIndex = 6
        Me._cmdBlock_0.Text = "Open"
        Me._cmdBlock_0.UseVisualStyleBackColor = False
        '
        '_cmdBlock_1
        '
        Me._cmdBlock_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdBlock_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdBlock_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBlock.SetIndex(Me._cmdBlock_1, CType(1, Short))
        Me._cmdBlock_1.Location = New System.Drawing.Point(160, 48)
        Me._cmdBlock_1.Name = "_cmdBlock_1"
        Me._cmdBlock_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdBlock_1.Size = New System.Drawing.Size(85, 21)
        Me._cmdBlock_1.TabIndex = 5
        Me._cmdBlock_1.Text = "Open"
        Me._cmdBlock_1.UseVisualStyleBackColor = False
        '
        '_lblBlock_0
        '
        Me._lblBlock_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlock_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlock_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlock.SetIndex(Me._lblBlock_0, CType(0, Short))
        Me._lblBlock_0.Location = New System.Drawing.Point(12, 24)
        Me._lblBlock_0.Name = "_lblBlock_0"
        Me._lblBlock_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlock_0.Size = New System.Drawing.Size(45, 13)
        Me._lblBlock_0.TabIndex = 10
        Me._lblBlock_0.Text = "Block"
        '
        '_lblBlock_1
        '
        Me._lblBlock_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlock_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlock_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlock.SetIndex(Me._lblBlock_1, CType(1, Short))
        Me._lblBlock_1.Location = New System.Drawing.Point(12, 52)
        Me._lblBlock_1.Name = "_lblBlock_1"
        Me._lblBlock_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlock_1.Size = New System.Drawing.Size(45, 13)
        Me._lblBlock_1.TabIndex = 9
        Me._lblBlock_1.Text = "Stream"
        '
        'lblMain
        '
        Me.lblMain.AutoSize = True
        Me.lblMain.BackColor = System.Drawing.SystemColors.Control
        Me.lblMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMain.Location = New System.Drawing.Point(145, 172)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMain.Size = New System.Drawing.Size(141, 13)
        Me.lblMain.TabIndex = 3
        Me.lblMain.Text = "No Configure Form Available"
        Me.lblMain.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMain.Visible = False
        '
        'FormFarm
        '
        Me.Controls.Add(Me.stbMain)
        Me.Controls.Add(Me.tbrMain)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.lblMain)
        Me.Name = "FormFarm"
        Me.Size = New System.Drawing.Size(392, 340)
        Me.stbMain.ResumeLayout(False)
        Me.stbMain.PerformLayout()
        Me.tbrMain.ResumeLayout(False)
        Me.tbrMain.PerformLayout()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraMain.ResumeLayout(False)
        CType(Me.cboBlock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdBlock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
