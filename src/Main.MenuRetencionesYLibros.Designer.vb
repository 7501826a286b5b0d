Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents AuditoriaSeniatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetenMnuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetencionesIVAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRetIvaEmite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRetIvaRecibe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetencionesISLRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRetISLREmite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRetISLRRecibe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCososFijos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetencionesMunicipalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmisiónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuconteoManualVendidoDiario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarSMSMasivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetencionesPorRecibirDelClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuprovee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProveedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PagoAProveedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibroResumenDeIvaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibrosDeVentaCompraYResumenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibroDeEntradasSalidasYAjustesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckListDeDeberesFormalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDeHoteleríaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlRepHot As Windows.Forms.ToolStripButton
    Friend WithEvents EsquemaGráficoDeReservacionesToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstacionDeAutopagoClienteToolStripMenuItem As Windows.Forms.ToolStripMenuItem
End Class
