Public Class gmseBarcodeDef39
	' * first; set bits are wide elements, first bar highest
	Public Chars As String = "*0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%"
	Public Codes As Integer() = {148,52,289,97,352,49,304,112,37,292,100,265,73,328,25,280,88,13,268,76,28,259,67,322,19,274,82,7,262,70,22,385,193,448,145,400,208,133,388,196,168,162,138,42}
End Class
