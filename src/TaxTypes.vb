''' <summary>
''' Tax codes as DevTaxNameSTR takes them: 0 exempt, 1 to 3 the three VAT rates and 5 the
''' perceptions the fiscal printers print as "PP".
''' </summary>
Public Enum TaxTypes
    IVA_E = 0
    IVA_1 = 1
    IVA_2 = 2
    IVA_3 = 3
    Perceciones = 5
End Enum
