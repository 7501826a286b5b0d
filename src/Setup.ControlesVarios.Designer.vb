Partial Class Setup
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmdFixDate As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label315 As System.Windows.Forms.Label
    Friend WithEvents ChkSmsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStrasarTodoDB As System.Windows.Forms.Button
    Friend WithEvents Label316 As System.Windows.Forms.Label
    Friend WithEvents CmbOrdenCompra As System.Windows.Forms.ComboBox
    Friend WithEvents BtnOrdenCompra As System.Windows.Forms.Button
    Friend WithEvents Label317 As System.Windows.Forms.Label
    Friend WithEvents chkExigeRefPaysAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblRutaPlu As System.Windows.Forms.Label
    Friend WithEvents Label318 As System.Windows.Forms.Label
    Friend WithEvents Label319 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label320 As System.Windows.Forms.Label
    Friend WithEvents Label321 As System.Windows.Forms.Label
    Friend WithEvents cmbCharacLineBal As System.Windows.Forms.ComboBox
    Friend WithEvents Label322 As System.Windows.Forms.Label
    Friend WithEvents cmbEquipoDefault As System.Windows.Forms.ComboBox
    Friend WithEvents TxtSerieNumberB As System.Windows.Forms.TextBox
    Friend WithEvents Label323 As System.Windows.Forms.Label
End Class
