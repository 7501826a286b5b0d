Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnupriceconsulter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColocarUnMensajeDeRecordatorioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpleadosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PublicidadAleatoriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrTBalanza As System.IO.Ports.SerialPort
    Friend WithEvents TMRENVOCA As System.Windows.Forms.Timer
    Friend WithEvents mnuRepEmpresas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrGaveta As System.IO.Ports.SerialPort
    Friend WithEvents PrtDisplay As System.IO.Ports.SerialPort
    Friend WithEvents LoNuevoDelProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuotrasintegrad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PromocionesYOfertasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceAdministrativoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuvpos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuModext1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btninicia As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mncolor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblestado As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblcaptions As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblfecaja As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblFecat As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblHora As System.Windows.Forms.ToolStripLabel
    Public WithEvents lblconfiguration As System.Windows.Forms.Label
    Friend WithEvents Lblsuc As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HabitacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestaurantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhuespedmain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HabitacionesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanesDePreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MantenimientoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotificacionesYAlertasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdenesDeCompraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcesosDeProducciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InventariosDeServiciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
