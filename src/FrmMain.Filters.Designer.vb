Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents GrayscaleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SepiaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiltersBtn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents InvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrayscaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SepiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WatermarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlphaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmbossToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlphaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlurToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmbossToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SharpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SharpenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents TwoToneToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GothamReturnsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToastyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SiestaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PenSketchToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeridianToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlavorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BigCityToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaltAndPepperToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LordKalvinToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NashvilleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwoToneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GothamReturnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToastyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
