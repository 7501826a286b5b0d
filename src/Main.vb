Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Web.UI.WebControls.WebControl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "


    ''' <summary>
    ''' Holds components that the designer adds to the form; disposing this IContainer also disposes
    ''' each component it holds.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region
End Class
