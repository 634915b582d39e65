Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each control is declared WithEvents so that handler methods can bind to it with a Handles
    ''' clause. Renaming a field here means renaming every Handles clause that names it. Friend
    ''' scope makes these controls reachable from anywhere in the assembly, not only from this form.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FitScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BatchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents RedoBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OpenImageDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ZoomInBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZoomOutBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZoomDropDown As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageControlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Because this field is WithEvents, assigning a new instance moves every Handles-bound handler
    ''' from the old object to the new one, and setting it to Nothing detaches them. Swap the image
    ''' object by assigning this field, not a local copy, or its events will not reach the form.
    ''' </summary>
    Friend WithEvents _ImageFile As DALNOFEN.ImageFile
    Friend WithEvents ImageControlsToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents RotateCWBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents RotateCCWBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents CropBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ApplyCropBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents CancelCropBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FlipHorBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents FlipVerBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveImageDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Rotate180Btn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResizeBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageAdjustmentsBtn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BrightnessContrastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageAdjustmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrightnessContrastToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSLToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiltersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
