' Part of a sales form: it declares the form's state fields and sizes two button arrays from row
' and column counts in ModMain, read as each form instance is built, then releases the designer
' components on disposal.
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    Dim NbotonesA As Integer = ModMain.CantLineasA * ModMain.CantColumnasA
    ''' <summary>
    ''' The bound is the top index, so 4 rows by 5 columns gives indices 0 to 20.
    ''' </summary>
    Dim BotonA(NbotonesA) As System.Windows.Forms.Button

    Dim NbotonesB As Integer = ModMain.CantLineasB * ModMain.CantColumnasB
    Dim BotonB(NbotonesB) As System.Windows.Forms.Button

    Dim Areservar As Integer = 0

    Dim Isdelivery As Boolean = False

    Dim ComoBuscoAqui As Short = 0

    Dim EditandoPrecioN As Boolean = False

    Dim MonedaAlgoritmo As Byte = 0

    Dim pro As New Stock

    Dim inEdit As Boolean = False

    Friend PorIrme As Integer = 0

    ''' <summary>
    ''' Eleven slots, indices 0 to 10.
    ''' </summary>
    Dim cuentasAct(10) As Double

    Dim whe1 As Integer = 0

    Dim NedKey As Boolean = False

    Dim PrecioiPseudo As Short = 0

    Dim CantPseudo As Double = 1

    Dim AlertadeFraude As Boolean = False

    Dim nCmds As New ComandasAllRead

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base Dispose run even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
