Public Class MainTest
	<Xunit.Fact>
	Public Sub ReadsEachBarcode()
		Dim sTxtFileName As String = System.IO.Path.GetTempFileName
		' Mono's timer must not first start at exit
		System.Threading.Tasks.Task.Delay(1).Wait()
		exbarcode.Main.Main(New String() {"../../../codes.png", sTxtFileName})
		Xunit.Assert.Equal({"AB-12", "X.Y Z$/+%"}, System.IO.File.ReadAllLines(sTxtFileName))
	End Sub
End Class
