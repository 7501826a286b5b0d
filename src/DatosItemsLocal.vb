' Groups four auto-implemented string properties into a value type, so each assignment copies the
' whole record.
Imports System
Imports Microsoft.VisualBasic
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Web.Script.Serialization
Public Structure DatosItemsLocal
    
    Property Codigo() As String
    Property Titulo() As String
    Property Depart() As String
    ''' <summary>
    ''' Only a path string is stored; no file is opened or checked here.
    ''' </summary>
    Property RutaImagen() As String
End Structure
