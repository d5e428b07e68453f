' Picks one card at random from a fixed list of 52 entries and returns it reformatted as a string.
Option Explicit On
Imports System.Math

Public Class PickRandomCard
	Function clsRandomCard() 'generates one random card from the 52-card deck
		Dim Pick() As String
		Dim s() As String
		Dim LowestCardNum As Integer = 1

		Dim intRandomCard As Integer = 0
		Dim Ra As Integer
		Dim GeneratedCard As String = ""

		Ra = Now.Second
		' Seeds the generator with the current second, a value from 0 to 59.
		Randomize(Ra)
		' Each entry is a suit letter, a two-digit rank, a digit 1 or 2, and a value, with AC for
		' aces and 10 for ranks 10 to 13.
		s = Split("d-01-2-AC,d-02-2-2,d-03-2-3,d-04-2-4,d-05-2-5,d-06-2-6,d-07-2-7,d-08-2-8,d-09-2-9,d-10-2-10,d-11-2-10,d-12-2-10,d-13-2-10,h-01-2-AC,h-02-2-2,h-03-2-3,h-04-2-4,h-05-2-5,h-06-2-6,h-07-2-7,h-08-2-8,h-09-2-9,h-10-2-10,h-11-2-10,h-12-2-10,h-13-2-10,s-01-1-AC,s-02-1-2,s-03-1-3,s-04-1-4,s-05-1-5,s-06-1-6,s-07-1-7,s-08-1-8,s-09-1-9,s-10-1-10,s-11-1-10,s-12-1-10,s-13-1-10,c-01-1-AC,c-02-1-2,c-03-1-3,c-04-1-4,c-05-1-5,c-06-1-6,c-07-1-7,c-08-1-8,c-09-1-9,c-10-1-10,c-11-1-10,c-12-1-10,c-13-1-10", ",")


		' Rnd is in [0,1), so this yields 1 to 52; for example, Rnd 0.5 gives Int(27.0) = 27.
		intRandomCard = Int((52 - LowestCardNum + 1) * Rnd() + LowestCardNum)
		' Converts to a zero-based index from 0 to 51 into s.
		intRandomCard = intRandomCard - 1

		GeneratedCard = s(intRandomCard)
		Pick = Split(GeneratedCard, "-")

		' Joins the first three fields and puts » before the value; for example, "h-12-2-10"
		' becomes "h122»10".
		GeneratedCard = Pick(0) & Pick(1) & Pick(2) & "»" & Pick(3)
		Return GeneratedCard
	End Function
End Class 'end class
