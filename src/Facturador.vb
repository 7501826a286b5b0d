' Declares part of a Windows Forms window class: the labels, tool strip items and layout panel it
' shows, plus a helper object and a few numeric fields kept for the life of the form. Being
' Partial, these declarations combine with any other Partial Class Facturador declarations at
' compile time. The controls are Friend WithEvents, so other code in the assembly can reach them
' and handler methods can attach through Handles clauses.
Imports MySql.Data.MySqlClient
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Facturador
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblcosto As System.Windows.Forms.Label
    Friend WithEvents lbltotalarticulos As System.Windows.Forms.Label
    Friend WithEvents lblfindCmd As System.Windows.Forms.Label
    Friend WithEvents lblfindDen As System.Windows.Forms.Label
    Friend WithEvents lblCiHuesped As System.Windows.Forms.Label
    Friend WithEvents lblNameHuesped As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents lbltelV As System.Windows.Forms.Label
    Friend WithEvents lblDirv As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblNroHabitac As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' label10 is a LinkLabel, unlike the Labels around it, so it can raise LinkClicked as well as
    ''' the ordinary label events.
    ''' </summary>
    Friend WithEvents label10 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSub As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblexento As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblbases As System.Windows.Forms.Label
    Friend WithEvents lbldescribeiva As System.Windows.Forms.Label
    Friend WithEvents LblTotalImpuestos As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblDesc1 As System.Windows.Forms.Label
    Friend WithEvents lblserv1 As System.Windows.Forms.Label
    Friend WithEvents lblTotalVenta As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblprd As System.Windows.Forms.Label
    Friend WithEvents Lblpvpdesc1 As System.Windows.Forms.Label
    Friend WithEvents lblCtaRestaurant As System.Windows.Forms.Label

    ''' <summary>
    ''' The field initializer creates one Funcioncitas_Htl when the form is constructed, and it
    ''' lives as long as the form; Dim at class level makes it Private.
    ''' </summary>
    Dim Amor As New Funcioncitas_Htl

    ''' <summary>
    ''' These Double fields start at zero when the form is created.
    ''' </summary>
    Private CostoContornos As Double
    Dim nmontoGresturan As Double
    ''' <summary>
    ''' Byte holds 0 to 255 and starts at 0; with the default overflow checking, assigning a value
    ''' outside that range throws OverflowException.
    ''' </summary>
    Dim esUnAdelanto As Byte
    Dim NmontoAdelanto As Double

End Class
