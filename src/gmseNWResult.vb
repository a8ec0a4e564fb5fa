''' <summary>
''' Holds one decoded barcode text that the scanner collects in its Result list.
''' </summary>
Public Class gmseNWResult
	Public Text As String
End Class
