''' <summary>
''' Text size of a piece of an HTML report written by HTM_print.PrintHTM: Small1 is the largest
''' and Small4 the smallest of these four. Callers may also pass the plain numbers 0 (no size of
''' its own) and 5 (smaller still).
''' </summary>
Public Enum Tamaño
    Small1 = 1
    Small2 = 2
    Small3 = 3
    Small4 = 4
End Enum
