Partial Class invent
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents EliminarProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pbpicture As System.Windows.Forms.PictureBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents pcategory As System.Windows.Forms.PictureBox
    Friend WithEvents cmbimpresion As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbacc As System.Windows.Forms.ComboBox
    Friend WithEvents gcont As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtacc As System.Windows.Forms.Label
    Friend WithEvents pbc As System.Windows.Forms.PictureBox
    Friend WithEvents txtcod As System.Windows.Forms.Label
    Friend WithEvents gcont2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtcod2 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtacc2 As System.Windows.Forms.Label
    Friend WithEvents cmbacc2 As System.Windows.Forms.ComboBox
    Friend WithEvents pbc2 As System.Windows.Forms.PictureBox
    Friend WithEvents gcont1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtcod1 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtacc1 As System.Windows.Forms.Label
    Friend WithEvents cmbacc1 As System.Windows.Forms.ComboBox
    Friend WithEvents pbc1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents VerImagenDeProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtdepartamento As System.Windows.Forms.Label
    Friend WithEvents txtiddep As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbuni As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbiva As System.Windows.Forms.ComboBox
    Friend WithEvents txtagotado As System.Windows.Forms.TextBox
    Friend WithEvents cmbtipoA As System.Windows.Forms.ComboBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents txtprecio1 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtprecio2 As System.Windows.Forms.TextBox

    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label

    Friend WithEvents Label108 As System.Windows.Forms.Label

    Friend WithEvents Label107 As System.Windows.Forms.Label

    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label71 As Label
    Friend WithEvents cmbmonedappal As ComboBox
End Class
