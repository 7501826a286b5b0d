' Stand-in for The Factory HKA fiscal printer library (a device SDK). Members come with the fiscal printer stand-ins.
Namespace TfhkaNet.[IF].VE
    Public Class Tfhka
    End Class
End Namespace
