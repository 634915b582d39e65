Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FitScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageControlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImageDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageAdjustmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrightnessContrastToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HSLToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlphaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlurToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmbossToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrayscaleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SepiaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SharpenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwoToneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GothamReturnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToastyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NashvilleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LordKalvinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaltAndPepperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BigCityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlavorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeridianToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SiestaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PenSketchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainToolBar = New System.Windows.Forms.ToolStrip()
        Me.OpenToolStripBtn = New System.Windows.Forms.ToolStripButton()
        Me.SaveBtn = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoBtn = New System.Windows.Forms.ToolStripButton()
        Me.RedoBtn = New System.Windows.Forms.ToolStripButton()
        Me.ZoomOutBtn = New System.Windows.Forms.ToolStripButton()
        Me.ZoomDropDown = New System.Windows.Forms.ToolStripComboBox()
        Me.ZoomInBtn = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainTable = New System.Windows.Forms.TableLayoutPanel()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me._ImageFile = New DALNOFEN.ImageFile()
        Me.ImageControlsToolBar = New System.Windows.Forms.ToolStrip()
        Me.CropBtn = New System.Windows.Forms.ToolStripButton()
        Me.ApplyCropBtn = New System.Windows.Forms.ToolStripButton()
        Me.CancelCropBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResizeBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.RotateCCWBtn = New System.Windows.Forms.ToolStripButton()
        Me.RotateCWBtn = New System.Windows.Forms.ToolStripButton()
        Me.Rotate180Btn = New System.Windows.Forms.ToolStripButton()
        Me.FlipHorBtn = New System.Windows.Forms.ToolStripButton()
        Me.FlipVerBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImageAdjustmentsBtn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BrightnessContrastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HSLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltersBtn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AlphaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmbossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrayscaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SepiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WatermarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SharpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToastyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SiestaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PenSketchToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeridianToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlavorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BigCityToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaltAndPepperToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LordKalvinToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NashvilleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwoToneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GothamReturnsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenImageDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveImageDialog = New System.Windows.Forms.SaveFileDialog()
        Me.WwwpelrilincomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu.SuspendLayout()
        Me.MainToolBar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MainTable.SuspendLayout()
        Me.MainLayoutPanel.SuspendLayout()
        Me.ImageControlsToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.DarkViolet
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem1, Me.ImageToolStripMenuItem, Me.BatchToolStripMenuItem, Me.HelpToolStripMenuItem, Me.WwwpelrilincomToolStripMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Padding = New System.Windows.Forms.Padding(6, 1, 0, 4)
        Me.MainMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu.Size = New System.Drawing.Size(1080, 34)
        Me.MainMenu.TabIndex = 6
        Me.MainMenu.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.RecentToolStripMenuItem, Me.ToolStripSeparator2, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Padding = New System.Windows.Forms.Padding(5)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(39, 29)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.OpenToolStripMenuItem.Text = "&Open              (Ctrl + O)"
        '
        'RecentToolStripMenuItem
        '
        Me.RecentToolStripMenuItem.Name = "RecentToolStripMenuItem"
        Me.RecentToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.RecentToolStripMenuItem.Text = "&Recent"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(192, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SaveToolStripMenuItem.Text = "&Save                (Ctrl + S)"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Enabled = False
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(192, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem})
        Me.EditToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Padding = New System.Windows.Forms.Padding(5)
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(41, 29)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Enabled = False
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.UndoToolStripMenuItem.Text = "Undo              (Ctrl + Z)"
        Me.UndoToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UndoToolStripMenuItem.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Enabled = False
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.RedoToolStripMenuItem.Text = "Redo               (Ctrl + Y)"
        '
        'ViewToolStripMenuItem1
        '
        Me.ViewToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem, Me.FitScreenToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolbarToolStripMenuItem, Me.ImageControlsToolStripMenuItem, Me.ToolStripSeparator6, Me.ImageDetailsToolStripMenuItem})
        Me.ViewToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.ViewToolStripMenuItem1.Name = "ViewToolStripMenuItem1"
        Me.ViewToolStripMenuItem1.Padding = New System.Windows.Forms.Padding(5)
        Me.ViewToolStripMenuItem1.Size = New System.Drawing.Size(46, 29)
        Me.ViewToolStripMenuItem1.Text = "&View"
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ZoomInToolStripMenuItem.Text = "Zoom In"
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ZoomOutToolStripMenuItem.Text = "Zoom Out"
        '
        'FitScreenToolStripMenuItem
        '
        Me.FitScreenToolStripMenuItem.Name = "FitScreenToolStripMenuItem"
        Me.FitScreenToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.FitScreenToolStripMenuItem.Text = "Fit Screen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(152, 6)
        '
        'ToolbarToolStripMenuItem
        '
        Me.ToolbarToolStripMenuItem.Checked = True
        Me.ToolbarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolbarToolStripMenuItem.Name = "ToolbarToolStripMenuItem"
        Me.ToolbarToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ToolbarToolStripMenuItem.Text = "Main Toolbar"
        '
        'ImageControlsToolStripMenuItem
        '
        Me.ImageControlsToolStripMenuItem.Checked = True
        Me.ImageControlsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ImageControlsToolStripMenuItem.Name = "ImageControlsToolStripMenuItem"
        Me.ImageControlsToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ImageControlsToolStripMenuItem.Text = "Image Controls"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(152, 6)
        '
        'ImageDetailsToolStripMenuItem
        '
        Me.ImageDetailsToolStripMenuItem.Enabled = False
        Me.ImageDetailsToolStripMenuItem.Name = "ImageDetailsToolStripMenuItem"
        Me.ImageDetailsToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ImageDetailsToolStripMenuItem.Text = "Image Details..."
        '
        'ImageToolStripMenuItem
        '
        Me.ImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImageAdjustmentsToolStripMenuItem, Me.FiltersToolStripMenuItem})
        Me.ImageToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ImageToolStripMenuItem.Name = "ImageToolStripMenuItem"
        Me.ImageToolStripMenuItem.Size = New System.Drawing.Size(52, 29)
        Me.ImageToolStripMenuItem.Text = "&Image"
        Me.ImageToolStripMenuItem.Visible = False
        '
        'ImageAdjustmentsToolStripMenuItem
        '
        Me.ImageAdjustmentsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BrightnessContrastToolStripMenuItem1, Me.HSLToolStripMenuItem1})
        Me.ImageAdjustmentsToolStripMenuItem.Enabled = False
        Me.ImageAdjustmentsToolStripMenuItem.Name = "ImageAdjustmentsToolStripMenuItem"
        Me.ImageAdjustmentsToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ImageAdjustmentsToolStripMenuItem.Text = "Image Adjustments"
        '
        'BrightnessContrastToolStripMenuItem1
        '
        Me.BrightnessContrastToolStripMenuItem1.Name = "BrightnessContrastToolStripMenuItem1"
        Me.BrightnessContrastToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.BrightnessContrastToolStripMenuItem1.Text = "Brightness/Contrast"
        '
        'HSLToolStripMenuItem1
        '
        Me.HSLToolStripMenuItem1.Name = "HSLToolStripMenuItem1"
        Me.HSLToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.HSLToolStripMenuItem1.Text = "HSL"
        '
        'FiltersToolStripMenuItem
        '
        Me.FiltersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlphaToolStripMenuItem1, Me.BlurToolStripMenuItem1, Me.EmbossToolStripMenuItem1, Me.GrayscaleToolStripMenuItem1, Me.InvertToolStripMenuItem1, Me.SepiaToolStripMenuItem1, Me.SharpenToolStripMenuItem1, Me.TwoToneToolStripMenuItem, Me.GothamReturnsToolStripMenuItem, Me.ToastyToolStripMenuItem, Me.NashvilleToolStripMenuItem, Me.LordKalvinToolStripMenuItem, Me.SaltAndPepperToolStripMenuItem, Me.BigCityToolStripMenuItem, Me.FlavorToolStripMenuItem, Me.MeridianToolStripMenuItem, Me.SiestaToolStripMenuItem, Me.AppleToolStripMenuItem, Me.PenSketchToolStripMenuItem})
        Me.FiltersToolStripMenuItem.Enabled = False
        Me.FiltersToolStripMenuItem.Name = "FiltersToolStripMenuItem"
        Me.FiltersToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.FiltersToolStripMenuItem.Text = "Filters"
        '
        'AlphaToolStripMenuItem1
        '
        Me.AlphaToolStripMenuItem1.Name = "AlphaToolStripMenuItem1"
        Me.AlphaToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.AlphaToolStripMenuItem1.Text = "Alpha"
        '
        'BlurToolStripMenuItem1
        '
        Me.BlurToolStripMenuItem1.Name = "BlurToolStripMenuItem1"
        Me.BlurToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.BlurToolStripMenuItem1.Text = "Blur"
        '
        'EmbossToolStripMenuItem1
        '
        Me.EmbossToolStripMenuItem1.Name = "EmbossToolStripMenuItem1"
        Me.EmbossToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.EmbossToolStripMenuItem1.Text = "Emboss"
        '
        'GrayscaleToolStripMenuItem1
        '
        Me.GrayscaleToolStripMenuItem1.Name = "GrayscaleToolStripMenuItem1"
        Me.GrayscaleToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.GrayscaleToolStripMenuItem1.Text = "Grayscale"
        '
        'InvertToolStripMenuItem1
        '
        Me.InvertToolStripMenuItem1.Name = "InvertToolStripMenuItem1"
        Me.InvertToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.InvertToolStripMenuItem1.Text = "Invert"
        '
        'SepiaToolStripMenuItem1
        '
        Me.SepiaToolStripMenuItem1.Name = "SepiaToolStripMenuItem1"
        Me.SepiaToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.SepiaToolStripMenuItem1.Text = "Sepia"
        '
        'SharpenToolStripMenuItem1
        '
        Me.SharpenToolStripMenuItem1.Name = "SharpenToolStripMenuItem1"
        Me.SharpenToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.SharpenToolStripMenuItem1.Text = "Sharpen"
        '
        'TwoToneToolStripMenuItem
        '
        Me.TwoToneToolStripMenuItem.Name = "TwoToneToolStripMenuItem"
        Me.TwoToneToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.TwoToneToolStripMenuItem.Text = "Two Tone"
        '
        'GothamReturnsToolStripMenuItem
        '
        Me.GothamReturnsToolStripMenuItem.Name = "GothamReturnsToolStripMenuItem"
        Me.GothamReturnsToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.GothamReturnsToolStripMenuItem.Text = "Gotham"
        '
        'ToastyToolStripMenuItem
        '
        Me.ToastyToolStripMenuItem.Name = "ToastyToolStripMenuItem"
        Me.ToastyToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ToastyToolStripMenuItem.Text = "Toasty"
        '
        'NashvilleToolStripMenuItem
        '
        Me.NashvilleToolStripMenuItem.Name = "NashvilleToolStripMenuItem"
        Me.NashvilleToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.NashvilleToolStripMenuItem.Text = "Nashville"
        '
        'LordKalvinToolStripMenuItem
        '
        Me.LordKalvinToolStripMenuItem.Name = "LordKalvinToolStripMenuItem"
        Me.LordKalvinToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.LordKalvinToolStripMenuItem.Text = "Lord Kalvin"
        '
        'SaltAndPepperToolStripMenuItem
        '
        Me.SaltAndPepperToolStripMenuItem.Name = "SaltAndPepperToolStripMenuItem"
        Me.SaltAndPepperToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SaltAndPepperToolStripMenuItem.Text = "Salt and Pepper"
        '
        'BigCityToolStripMenuItem
        '
        Me.BigCityToolStripMenuItem.Name = "BigCityToolStripMenuItem"
        Me.BigCityToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.BigCityToolStripMenuItem.Text = "Big City"
        '
        'FlavorToolStripMenuItem
        '
        Me.FlavorToolStripMenuItem.Name = "FlavorToolStripMenuItem"
        Me.FlavorToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.FlavorToolStripMenuItem.Text = "Flavor"
        '
        'MeridianToolStripMenuItem
        '
        Me.MeridianToolStripMenuItem.Name = "MeridianToolStripMenuItem"
        Me.MeridianToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.MeridianToolStripMenuItem.Text = "Meridian"
        '
        'SiestaToolStripMenuItem
        '
        Me.SiestaToolStripMenuItem.Name = "SiestaToolStripMenuItem"
        Me.SiestaToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SiestaToolStripMenuItem.Text = "Siesta"
        '
        'AppleToolStripMenuItem
        '
        Me.AppleToolStripMenuItem.Name = "AppleToolStripMenuItem"
        Me.AppleToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AppleToolStripMenuItem.Text = "Apple"
        '
        'PenSketchToolStripMenuItem
        '
        Me.PenSketchToolStripMenuItem.Name = "PenSketchToolStripMenuItem"
        Me.PenSketchToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PenSketchToolStripMenuItem.Text = "Pen Sketch"
        '
        'BatchToolStripMenuItem
        '
        Me.BatchToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.BatchToolStripMenuItem.Name = "BatchToolStripMenuItem"
        Me.BatchToolStripMenuItem.Size = New System.Drawing.Size(49, 29)
        Me.BatchToolStripMenuItem.Text = "&Batch"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 29)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'MainToolBar
        '
        Me.MainToolBar.BackColor = System.Drawing.Color.DarkViolet
        Me.MainToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripBtn, Me.SaveBtn, Me.toolStripSeparator, Me.UndoBtn, Me.RedoBtn, Me.ZoomOutBtn, Me.ZoomDropDown, Me.ZoomInBtn})
        Me.MainToolBar.Location = New System.Drawing.Point(0, 34)
        Me.MainToolBar.Name = "MainToolBar"
        Me.MainToolBar.Padding = New System.Windows.Forms.Padding(8, 2, 8, 3)
        Me.MainToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainToolBar.Size = New System.Drawing.Size(1080, 38)
        Me.MainToolBar.TabIndex = 9
        Me.MainToolBar.Text = "ToolStrip1"
        '
        'OpenToolStripBtn
        '
        Me.OpenToolStripBtn.AutoSize = False
        Me.OpenToolStripBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripBtn.ForeColor = System.Drawing.Color.White
        Me.OpenToolStripBtn.Image = My.Resources.Resources.open
        Me.OpenToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripBtn.Name = "OpenToolStripBtn"
        Me.OpenToolStripBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.OpenToolStripBtn.Size = New System.Drawing.Size(40, 30)
        Me.OpenToolStripBtn.Text = "&Open"
        '
        'SaveBtn
        '
        Me.SaveBtn.AutoSize = False
        Me.SaveBtn.BackColor = System.Drawing.Color.Transparent
        Me.SaveBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveBtn.ForeColor = System.Drawing.Color.White
        Me.SaveBtn.Image = My.Resources.Resources.Save
        Me.SaveBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.SaveBtn.Size = New System.Drawing.Size(40, 30)
        Me.SaveBtn.Text = "&Save"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 33)
        '
        'UndoBtn
        '
        Me.UndoBtn.AutoSize = False
        Me.UndoBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UndoBtn.ForeColor = System.Drawing.Color.White
        Me.UndoBtn.Image = My.Resources.Resources.undo
        Me.UndoBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UndoBtn.Name = "UndoBtn"
        Me.UndoBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.UndoBtn.Size = New System.Drawing.Size(40, 30)
        Me.UndoBtn.Text = "Undo"
        '
        'RedoBtn
        '
        Me.RedoBtn.AutoSize = False
        Me.RedoBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RedoBtn.ForeColor = System.Drawing.Color.White
        Me.RedoBtn.Image = My.Resources.Resources.redo
        Me.RedoBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RedoBtn.Name = "RedoBtn"
        Me.RedoBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.RedoBtn.Size = New System.Drawing.Size(40, 30)
        Me.RedoBtn.Text = "Redo"
        '
        'ZoomOutBtn
        '
        Me.ZoomOutBtn.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ZoomOutBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ZoomOutBtn.ForeColor = System.Drawing.Color.White
        Me.ZoomOutBtn.Image = My.Resources.Resources.zoomminus
        Me.ZoomOutBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ZoomOutBtn.Name = "ZoomOutBtn"
        Me.ZoomOutBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.ZoomOutBtn.Size = New System.Drawing.Size(30, 30)
        Me.ZoomOutBtn.Text = "Zoom Out"
        '
        'ZoomDropDown
        '
        Me.ZoomDropDown.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ZoomDropDown.BackColor = System.Drawing.Color.DarkViolet
        Me.ZoomDropDown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ZoomDropDown.ForeColor = System.Drawing.Color.White
        Me.ZoomDropDown.Items.AddRange(New Object() {"Fit Screen", "7.5%", "12.5%", "25%", "50%", "100%", "200%", "300%", "400%", "500%", "600%", "700%", "800%", "1000%", "1200%", "1500%", "2000%", "2500%"})
        Me.ZoomDropDown.MaxDropDownItems = 12
        Me.ZoomDropDown.Name = "ZoomDropDown"
        Me.ZoomDropDown.Size = New System.Drawing.Size(80, 33)
        '
        'ZoomInBtn
        '
        Me.ZoomInBtn.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ZoomInBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ZoomInBtn.ForeColor = System.Drawing.Color.White
        Me.ZoomInBtn.Image = My.Resources.Resources.zoomplus
        Me.ZoomInBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ZoomInBtn.Name = "ZoomInBtn"
        Me.ZoomInBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.ZoomInBtn.Size = New System.Drawing.Size(30, 30)
        Me.ZoomInBtn.Text = "Zoom In"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.DarkViolet
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 579)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1080, 22)
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Padding = New System.Windows.Forms.Padding(12, 0, 0, 0)
        Me.StatusLabel.Size = New System.Drawing.Size(12, 17)
        '
        'MainTable
        '
        Me.MainTable.BackColor = System.Drawing.Color.DarkViolet
        Me.MainTable.ColumnCount = 3
        Me.MainTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.MainTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.MainTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainTable.Controls.Add(Me.MainLayoutPanel, 2, 0)
        Me.MainTable.Controls.Add(Me.ImageControlsToolBar, 0, 0)
        Me.MainTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTable.Location = New System.Drawing.Point(0, 72)
        Me.MainTable.Margin = New System.Windows.Forms.Padding(0)
        Me.MainTable.Name = "MainTable"
        Me.MainTable.RowCount = 2
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MainTable.Size = New System.Drawing.Size(1080, 529)
        Me.MainTable.TabIndex = 11
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.BackColor = System.Drawing.Color.White
        Me.MainLayoutPanel.ColumnCount = 3
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 2.0!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 96.0!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 2.0!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MainLayoutPanel.Controls.Add(Me._ImageFile, 1, 1)
        Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.Location = New System.Drawing.Point(62, 0)
        Me.MainLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.MainLayoutPanel.Name = "MainLayoutPanel"
        Me.MainLayoutPanel.RowCount = 3
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 94.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(1018, 509)
        Me.MainLayoutPanel.TabIndex = 2
        '
        '_ImageFile
        '
        Me._ImageFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me._ImageFile.Location = New System.Drawing.Point(23, 18)
        Me._ImageFile.Name = "_ImageFile"
        Me._ImageFile.Size = New System.Drawing.Size(971, 472)
        Me._ImageFile.TabIndex = 0
        '
        'ImageControlsToolBar
        '
        Me.ImageControlsToolBar.AutoSize = False
        Me.ImageControlsToolBar.BackColor = System.Drawing.Color.DarkViolet
        Me.ImageControlsToolBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.ImageControlsToolBar.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ImageControlsToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ImageControlsToolBar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ImageControlsToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CropBtn, Me.ApplyCropBtn, Me.CancelCropBtn, Me.ToolStripSeparator7, Me.ResizeBtn, Me.ToolStripSeparator8, Me.RotateCCWBtn, Me.RotateCWBtn, Me.Rotate180Btn, Me.FlipHorBtn, Me.FlipVerBtn, Me.ToolStripSeparator5, Me.ImageAdjustmentsBtn, Me.FiltersBtn})
        Me.ImageControlsToolBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ImageControlsToolBar.Location = New System.Drawing.Point(0, 2)
        Me.ImageControlsToolBar.Margin = New System.Windows.Forms.Padding(0, 2, 12, 0)
        Me.ImageControlsToolBar.Name = "ImageControlsToolBar"
        Me.ImageControlsToolBar.Padding = New System.Windows.Forms.Padding(3, 10, 1, 0)
        Me.ImageControlsToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ImageControlsToolBar.Size = New System.Drawing.Size(48, 507)
        Me.ImageControlsToolBar.TabIndex = 12
        '
        'CropBtn
        '
        Me.CropBtn.AutoSize = False
        Me.CropBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CropBtn.Image = My.Resources.Resources.crop
        Me.CropBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CropBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.CropBtn.Name = "CropBtn"
        Me.CropBtn.Size = New System.Drawing.Size(40, 40)
        Me.CropBtn.Text = "Crop"
        '
        'ApplyCropBtn
        '
        Me.ApplyCropBtn.AutoSize = False
        Me.ApplyCropBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ApplyCropBtn.Image = My.Resources.Resources.accept
        Me.ApplyCropBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ApplyCropBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ApplyCropBtn.Name = "ApplyCropBtn"
        Me.ApplyCropBtn.Size = New System.Drawing.Size(40, 40)
        Me.ApplyCropBtn.Text = "Apply"
        Me.ApplyCropBtn.Visible = False
        '
        'CancelCropBtn
        '
        Me.CancelCropBtn.AutoSize = False
        Me.CancelCropBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CancelCropBtn.Image = My.Resources.Resources.cancel
        Me.CancelCropBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelCropBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.CancelCropBtn.Name = "CancelCropBtn"
        Me.CancelCropBtn.Size = New System.Drawing.Size(40, 40)
        Me.CancelCropBtn.Text = "Canel"
        Me.CancelCropBtn.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(43, 6)
        Me.ToolStripSeparator7.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        '
        'ResizeBtn
        '
        Me.ResizeBtn.AutoSize = False
        Me.ResizeBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ResizeBtn.Image = My.Resources.Resources.resize
        Me.ResizeBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ResizeBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ResizeBtn.Name = "ResizeBtn"
        Me.ResizeBtn.Size = New System.Drawing.Size(40, 40)
        Me.ResizeBtn.Text = "Resize"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(43, 6)
        Me.ToolStripSeparator8.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        '
        'RotateCCWBtn
        '
        Me.RotateCCWBtn.AutoSize = False
        Me.RotateCCWBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RotateCCWBtn.Image = My.Resources.Resources.RCCW
        Me.RotateCCWBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RotateCCWBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.RotateCCWBtn.Name = "RotateCCWBtn"
        Me.RotateCCWBtn.Size = New System.Drawing.Size(40, 40)
        Me.RotateCCWBtn.Text = "Rotate 90º CCW"
        '
        'RotateCWBtn
        '
        Me.RotateCWBtn.AutoSize = False
        Me.RotateCWBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RotateCWBtn.Image = My.Resources.Resources.RCW
        Me.RotateCWBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RotateCWBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.RotateCWBtn.Name = "RotateCWBtn"
        Me.RotateCWBtn.Size = New System.Drawing.Size(40, 40)
        Me.RotateCWBtn.Text = "Rotate 90º CW"
        '
        'Rotate180Btn
        '
        Me.Rotate180Btn.AutoSize = False
        Me.Rotate180Btn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Rotate180Btn.Image = My.Resources.Resources.rot180
        Me.Rotate180Btn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Rotate180Btn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.Rotate180Btn.Name = "Rotate180Btn"
        Me.Rotate180Btn.Size = New System.Drawing.Size(40, 40)
        Me.Rotate180Btn.Text = "Rotate 180º"
        '
        'FlipHorBtn
        '
        Me.FlipHorBtn.AutoSize = False
        Me.FlipHorBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FlipHorBtn.Image = My.Resources.Resources.Horinv
        Me.FlipHorBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FlipHorBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.FlipHorBtn.Name = "FlipHorBtn"
        Me.FlipHorBtn.Size = New System.Drawing.Size(40, 40)
        Me.FlipHorBtn.Text = "Flip Horizontally"
        '
        'FlipVerBtn
        '
        Me.FlipVerBtn.AutoSize = False
        Me.FlipVerBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FlipVerBtn.Image = My.Resources.Resources.Verinv
        Me.FlipVerBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FlipVerBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.FlipVerBtn.Name = "FlipVerBtn"
        Me.FlipVerBtn.Size = New System.Drawing.Size(40, 40)
        Me.FlipVerBtn.Text = "Flip Vertically"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(43, 6)
        Me.ToolStripSeparator5.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        '
        'ImageAdjustmentsBtn
        '
        Me.ImageAdjustmentsBtn.AutoSize = False
        Me.ImageAdjustmentsBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ImageAdjustmentsBtn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BrightnessContrastToolStripMenuItem, Me.HSLToolStripMenuItem})
        Me.ImageAdjustmentsBtn.Image = My.Resources.Resources.adjustments
        Me.ImageAdjustmentsBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImageAdjustmentsBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ImageAdjustmentsBtn.Name = "ImageAdjustmentsBtn"
        Me.ImageAdjustmentsBtn.Size = New System.Drawing.Size(40, 40)
        Me.ImageAdjustmentsBtn.Text = "Image Adjustments"
        '
        'BrightnessContrastToolStripMenuItem
        '
        Me.BrightnessContrastToolStripMenuItem.Name = "BrightnessContrastToolStripMenuItem"
        Me.BrightnessContrastToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.BrightnessContrastToolStripMenuItem.Text = "Brightness/Contrast"
        '
        'HSLToolStripMenuItem
        '
        Me.HSLToolStripMenuItem.Name = "HSLToolStripMenuItem"
        Me.HSLToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.HSLToolStripMenuItem.Text = "HSL"
        '
        'FiltersBtn
        '
        Me.FiltersBtn.AutoSize = False
        Me.FiltersBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FiltersBtn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlphaToolStripMenuItem, Me.BlurToolStripMenuItem, Me.EmbossToolStripMenuItem, Me.GrayscaleToolStripMenuItem, Me.InvertToolStripMenuItem, Me.SepiaToolStripMenuItem, Me.WatermarkToolStripMenuItem, Me.SharpenToolStripMenuItem, Me.ToastyToolStripMenuItem1, Me.SiestaToolStripMenuItem1, Me.AppleToolStripMenuItem1, Me.PenSketchToolStripMenuItem1, Me.MeridianToolStripMenuItem1, Me.FlavorToolStripMenuItem1, Me.BigCityToolStripMenuItem1, Me.SaltAndPepperToolStripMenuItem1, Me.LordKalvinToolStripMenuItem1, Me.NashvilleToolStripMenuItem1, Me.TwoToneToolStripMenuItem1, Me.GothamReturnsToolStripMenuItem1})
        Me.FiltersBtn.Image = My.Resources.Resources.filter
        Me.FiltersBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FiltersBtn.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.FiltersBtn.Name = "FiltersBtn"
        Me.FiltersBtn.Size = New System.Drawing.Size(40, 40)
        Me.FiltersBtn.Text = "Filters"
        '
        'AlphaToolStripMenuItem
        '
        Me.AlphaToolStripMenuItem.Name = "AlphaToolStripMenuItem"
        Me.AlphaToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.AlphaToolStripMenuItem.Text = "Alpha"
        '
        'BlurToolStripMenuItem
        '
        Me.BlurToolStripMenuItem.Name = "BlurToolStripMenuItem"
        Me.BlurToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.BlurToolStripMenuItem.Text = "Blur"
        '
        'EmbossToolStripMenuItem
        '
        Me.EmbossToolStripMenuItem.Name = "EmbossToolStripMenuItem"
        Me.EmbossToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.EmbossToolStripMenuItem.Text = "Emboss"
        '
        'GrayscaleToolStripMenuItem
        '
        Me.GrayscaleToolStripMenuItem.Name = "GrayscaleToolStripMenuItem"
        Me.GrayscaleToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.GrayscaleToolStripMenuItem.Text = "Grayscale"
        '
        'InvertToolStripMenuItem
        '
        Me.InvertToolStripMenuItem.Name = "InvertToolStripMenuItem"
        Me.InvertToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.InvertToolStripMenuItem.Text = "Invert"
        '
        'SepiaToolStripMenuItem
        '
        Me.SepiaToolStripMenuItem.Name = "SepiaToolStripMenuItem"
        Me.SepiaToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.SepiaToolStripMenuItem.Text = "Sepia"
        '
        'WatermarkToolStripMenuItem
        '
        Me.WatermarkToolStripMenuItem.Enabled = False
        Me.WatermarkToolStripMenuItem.Name = "WatermarkToolStripMenuItem"
        Me.WatermarkToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.WatermarkToolStripMenuItem.Text = "Watermark"
        Me.WatermarkToolStripMenuItem.Visible = False
        '
        'SharpenToolStripMenuItem
        '
        Me.SharpenToolStripMenuItem.Name = "SharpenToolStripMenuItem"
        Me.SharpenToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.SharpenToolStripMenuItem.Text = "Sharpen"
        '
        'ToastyToolStripMenuItem1
        '
        Me.ToastyToolStripMenuItem1.Name = "ToastyToolStripMenuItem1"
        Me.ToastyToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.ToastyToolStripMenuItem1.Text = "Toasty"
        '
        'SiestaToolStripMenuItem1
        '
        Me.SiestaToolStripMenuItem1.Name = "SiestaToolStripMenuItem1"
        Me.SiestaToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.SiestaToolStripMenuItem1.Text = "Siesta"
        '
        'AppleToolStripMenuItem1
        '
        Me.AppleToolStripMenuItem1.Name = "AppleToolStripMenuItem1"
        Me.AppleToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.AppleToolStripMenuItem1.Text = "Apple"
        '
        'PenSketchToolStripMenuItem1
        '
        Me.PenSketchToolStripMenuItem1.Name = "PenSketchToolStripMenuItem1"
        Me.PenSketchToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.PenSketchToolStripMenuItem1.Text = "Pen Sketch"
        '
        'MeridianToolStripMenuItem1
        '
        Me.MeridianToolStripMenuItem1.Name = "MeridianToolStripMenuItem1"
        Me.MeridianToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.MeridianToolStripMenuItem1.Text = "Meridian"
        '
        'FlavorToolStripMenuItem1
        '
        Me.FlavorToolStripMenuItem1.Name = "FlavorToolStripMenuItem1"
        Me.FlavorToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.FlavorToolStripMenuItem1.Text = "Flavor"
        '
        'BigCityToolStripMenuItem1
        '
        Me.BigCityToolStripMenuItem1.Name = "BigCityToolStripMenuItem1"
        Me.BigCityToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.BigCityToolStripMenuItem1.Text = "Big City"
        '
        'SaltAndPepperToolStripMenuItem1
        '
        Me.SaltAndPepperToolStripMenuItem1.Name = "SaltAndPepperToolStripMenuItem1"
        Me.SaltAndPepperToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.SaltAndPepperToolStripMenuItem1.Text = "Salt and Pepper"
        '
        'LordKalvinToolStripMenuItem1
        '
        Me.LordKalvinToolStripMenuItem1.Name = "LordKalvinToolStripMenuItem1"
        Me.LordKalvinToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.LordKalvinToolStripMenuItem1.Text = "Lord Kalvin"
        '
        'NashvilleToolStripMenuItem1
        '
        Me.NashvilleToolStripMenuItem1.Name = "NashvilleToolStripMenuItem1"
        Me.NashvilleToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.NashvilleToolStripMenuItem1.Text = "Nashville"
        '
        'TwoToneToolStripMenuItem1
        '
        Me.TwoToneToolStripMenuItem1.Name = "TwoToneToolStripMenuItem1"
        Me.TwoToneToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.TwoToneToolStripMenuItem1.Text = "Two Tone"
        '
        'GothamReturnsToolStripMenuItem1
        '
        Me.GothamReturnsToolStripMenuItem1.Name = "GothamReturnsToolStripMenuItem1"
        Me.GothamReturnsToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.GothamReturnsToolStripMenuItem1.Text = "Gotham Returns"
        '
        'OpenImageDialog
        '
        Me.OpenImageDialog.Filter = "Images|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tif|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|" & _
            "JPEG (*.jpg, *.jpeg)|*.jpg;*.jpeg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        Me.OpenImageDialog.ReadOnlyChecked = True
        Me.OpenImageDialog.RestoreDirectory = True
        Me.OpenImageDialog.Title = "Open..."
        '
        'SaveImageDialog
        '
        Me.SaveImageDialog.DefaultExt = "*.jpg"
        Me.SaveImageDialog.Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg, *.jpeg)|*.jpg|PNG (*.png)|*.pn" & _
            "g|TIFF (*.tif)|*.tif"
        Me.SaveImageDialog.FilterIndex = 3
        Me.SaveImageDialog.RestoreDirectory = True
        Me.SaveImageDialog.Title = "Save..."
        '
        'WwwpelrilincomToolStripMenuItem
        '
        Me.WwwpelrilincomToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.WwwpelrilincomToolStripMenuItem.Name = "WwwpelrilincomToolStripMenuItem"
        Me.WwwpelrilincomToolStripMenuItem.Size = New System.Drawing.Size(181, 29)
        Me.WwwpelrilincomToolStripMenuItem.Text = "www.pelrilin.example"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1080, 601)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainTable)
        Me.Controls.Add(Me.MainToolBar)
        Me.Controls.Add(Me.MainMenu)
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FrmMain"
        Me.Text = "Free Photo Filters"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.MainToolBar.ResumeLayout(False)
        Me.MainToolBar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MainTable.ResumeLayout(False)
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.ImageControlsToolBar.ResumeLayout(False)
        Me.ImageControlsToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
