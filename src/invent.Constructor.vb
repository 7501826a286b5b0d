Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Math
Imports System.Net.Mail
Imports DFiscalCOM
Imports DTPDFiscalCOM


Partial Public Class invent
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private dbtemp As DataGridView = New System.Windows.Forms.DataGridView
    Dim Nimagenfile As StringBuilder = New StringBuilder
    Dim ultimocosto As Double = 0
    Private KeepLock As Boolean = False 'determina si el editor queda bloqueado al salir del articulo
    Friend NDatosRecibo As String = "" 'Comentarios de recibos.

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose with designer components present frees them; finalizer calls
        ' skip managed cleanup.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' Always runs, so the base form still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
