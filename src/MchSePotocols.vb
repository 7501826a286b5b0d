''' <summary>
''' Card-terminal (merchant) protocols of the payment receipts. ReciboAllPos creates one while it
''' prints the vouchers; it keeps no state of its own.
''' </summary>
Public Class MchSePotocols
End Class
