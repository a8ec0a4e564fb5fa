''' <summary>
''' Decodes Code 39 along each bitmap row, adding every distinct asterisk-framed text to Result by
''' matching run patterns against the given definition.
''' </summary>
Public Class gmseNWScanner
	Public Result As New List(Of gmseNWResult)
	Private oDef As gmseBarcodeDef39

	Public Sub New(ByVal oBarcodeDef As gmseBarcodeDef39)
		oDef = oBarcodeDef
	End Sub

	Public Sub Scan(ByVal hBmp As System.Drawing.Bitmap)
		Dim x, y, i, j, iCode As Integer, sText As String, aEdges As New List(Of Integer)
		For y = 0 To hBmp.Height - 1
			' The x where the row turns dark or light
			aEdges.Clear()
			For x = 0 To hBmp.Width - 1
				If hBmp.GetPixel(x, y).R < 128 <> (aEdges.Count Mod 2 = 1) Then aEdges.Add(x)
			Next
			sText = Nothing
			i = 0
			Do While i + 9 < aEdges.Count
				' Nine runs a character, wide if over their mean
				iCode = 0
				For j = i To i + 8
					' True is -1, so subtracting appends a 1 bit; runs 1,3,1,1,3,1,3,1,1 give 148.
					iCode = iCode * 2 - ((aEdges(j + 1) - aEdges(j)) * 9 > aEdges(i + 9) - aEdges(i))
				Next
				j = System.Array.IndexOf(oDef.Codes, iCode)
				If j = 0 And sText <> "" AndAlso Not Result.Exists(Function(o) o.Text = sText) Then Result.Add(New gmseNWResult With {.Text = sText})
				sText = If(j = 0, "", If(j > 0 And sText IsNot Nothing, sText & oDef.Chars(j), Nothing))
				' Even offsets start dark bars, so a miss shifts one bar and a character skips its
				' gap.
				i += If(sText Is Nothing, 2, 10)
			Loop
		Next
	End Sub

End Class
