' Holds scanpalm's field state, including a folder path built from ModMain values, and a
' constructor that only runs InitializeComponent.
Imports System.Drawing.Printing
Imports merchant


Partial Public Class scanpalm
    ''' <summary>
    ''' The parts are joined with no separator added, so RutaMain and EmpFolder must each end in a
    ''' backslash for a valid path.
    ''' </summary>
    Dim TempRuta As String = ModMain.RutaMain.ToString & ModMain.EmpFolder & "Servicios\DTColect\"
    Private EllugarUbica As Short = 0
    Private EllugarGeti As Short = 0
    Private inpross As Boolean = False
    Dim dondememeti As Integer = 0
    Dim slrow As Integer = 0
    Dim itishistoric As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
