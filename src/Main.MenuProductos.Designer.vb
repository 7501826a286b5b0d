Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdenesDeServicioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EquiposYMobiliarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventarioDeEquiposYMobiliarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FichaDeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FichaDeClientesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesPorGruposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HuespedesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VehiculosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirTasaDeCambioDeMonedasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CajaChicaValoresAcumuladosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuajustarinv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pblogomain As System.Windows.Forms.PictureBox
    Friend WithEvents mnuauxilio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlsep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuenviarabalanzas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecepciónDeMercancíaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartamentosYMarcasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CronogramaDeHabitacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnucompranalizar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalisisDeComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompararListasDePreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormularioDeProveedorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BandejaDeComandaOnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TiendaVirtualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnupedidovirtulstore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblVtasades As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblTasaMain As System.Windows.Forms.ToolStripLabel
    Friend WithEvents mnutrasladar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrasladarProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecepciónDeTrasladosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnFinSucursal As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnuInsumos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilialMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListarFilial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaquetesYCombosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDeDocumentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteFinancieroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRepEgresos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DespachosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValidadorDePedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DespachosDirectosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
