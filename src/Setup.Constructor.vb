' Builds the Setup form from its designer layout and frees its designer component container when
' the form is disposed.
Imports System.ComponentModel
Imports System.Drawing.Text
Imports MySql.Data.MySqlClient
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Verification
Imports DPFP.Processing
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private ReadOnly Amar As New Prod_listados

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Frees the components only on explicit disposal, not from a finalizer.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' Base disposal runs after the components are freed.
        MyBase.Dispose(disposing)
    End Sub
End Class
