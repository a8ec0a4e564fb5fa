''' <summary>
''' Command-line entry point that loads the image named by the first argument, scans it with a
''' gmseNWScanner built on gmseBarcodeDef39, and writes each result's Text, one per line, to the
''' file named by the second argument.
''' </summary>
Public Class Main
	<System.STAThread()> _
	Public Shared Sub Main(ByVal cmdArgs As String())
		' Any argument count other than two ends the program silently.
		If cmdArgs.Length <> 2 Then
			End
		End If

		Dim hBmp As System.Drawing.Bitmap
		Dim sImgFileName As String = cmdArgs(0)
		Dim sTxtFileName As String = cmdArgs(1)

		Dim hTextFile As System.IO.StreamWriter
		Dim hResult As gmseNWResult
		Dim sTmpStr As System.Text.StringBuilder
		Dim oScanner As New gmseNWScanner(New gmseBarcodeDef39)
		sTmpStr = New System.Text.StringBuilder
		' Any exception is swallowed, so failures produce no message.
		Try
			hBmp = New System.Drawing.Bitmap(sImgFileName)
			Try
				oScanner.Scan(hBmp)

				For Each hResult In oScanner.Result
					sTmpStr.Append(hResult.Text)
					sTmpStr.Append(ControlChars.NewLine)

				Next

				' No file is created when the scan returns no results.
				If sTmpStr.ToString.Length > 0 Then
					hTextFile = System.IO.File.CreateText(sTxtFileName)
					hTextFile.Write(sTmpStr.ToString)
					hTextFile.Close()

				End If
			Catch ex As Exception
			Finally
				hBmp.Dispose()
			End Try
		Catch ex As Exception
		End Try
	End Sub

End Class
