' Declares the controls and state of a Windows Forms window: a toolbar of buttons and drop-down
' buttons, menu items for listings, data profiles and printing, a combo box, labels, two plain
' fields and a Balanzas_all instance. Every control is a Friend WithEvents field, so handlers can
' bind to it through a Handles clause and any code in the same assembly can reach it. Because the
' class is Partial, these declarations join any other Partial BalStreCon declarations to form one
' class. Nf is declared As New, so a fresh Balanzas_all is created with each form instance, before
' the rest of the constructor body runs.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BalStreCon
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field holds Nothing until an instance is assigned to it, so reading a member of
    ''' one before that assignment raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents ListadoSimpeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDePLUDetalladosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbdecimal As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlkillbalanzas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tleditbal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlnewbalanza As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlcancelsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListadoConTodosLosProductosEnUNIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmonsel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tlmonea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmoneb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblmoneda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LblProfile As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its name, this is declared as a drop-down button, so it carries a list of items
    ''' instead of acting as a single click button.
    ''' </summary>
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PerfilDeDatos1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerfilDeDatos2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerfilDeDatos3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorDepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorSubDepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorDepartamentoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProSubDepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlprintplanilla As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X16224ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Slrow starts at 0 and NtipoPlant at False, the default values of Integer and Boolean, until
    ''' code assigns them.
    ''' </summary>
    Dim Slrow As Integer
    Dim NtipoPlant As Boolean
    ''' <summary>
    ''' The scales driver that every send, receive and export of this window goes through.
    ''' </summary>
    Dim Nf As New Balanzas_all

End Class
