Imports System.Text.RegularExpressions

''' <summary>
''' Hands at the table: deal, hit, stand and next deal, then the rules that the hands rest on. The
''' cards are random, so the rule tests set the hand's state through RiggedTable before Stand.
''' </summary>
Public Class HandTests
	Inherits TableTest

	''' <summary>A table whose hand can be set as the cards would set it.</summary>
	Private Class RiggedTable
		Inherits BlackjackForm

		''' <summary>
		''' Writes the player's tally and ace count straight into the form and zeroes
		''' PlayerBlackjack, so the numbers given here replace whatever the real deal left.
		''' </summary>
		Public Sub SetPlayer(ByVal intTally As Integer, ByVal intAces As Integer)
			intP1CardTally = intTally
			intNumberofAces = intAces
			PlayerBlackjack = 0
		End Sub

		''' <summary>
		''' Does the same for the dealer: tally, ace count and intDealerBlackjack.
		''' </summary>
		Public Sub SetDealer(ByVal intTally As Integer, ByVal intAces As Integer)
			intDCardTally = intTally
			intNumberofDAces = intAces
			intDealerBlackjack = 0
		End Sub

		''' <summary>
		''' The player's card list, kept as one string. The tests fill it with every card but the
		''' one they want drawn, and expect the drawn card to be appended to it, as
		''' NoCardIsDealtTwiceIntoOneHand checks.
		''' </summary>
		Public Property PlayerCards As String
			Get
				Return arrListofP1Cards
			End Get
			Set(ByVal value As String)
				arrListofP1Cards = value
			End Set
		End Property

		Public Property DealerCards As String
			Get
				Return arrListofDCards
			End Get
			Set(ByVal value As String)
				arrListofDCards = value
			End Set
		End Property
	End Class

	''' <summary>Deals until the player holds a hand that can take a hit (not 21).</summary>
	Private Sub DealHittable()
		Deal()
		' A disabled HitButton2 after the deal means the hand can't take a hit, so it is stood and
		' redealt until it can; the loop ends only when the cards allow.
		While Not Ctl("HitButton2").Enabled
			Click("StandButton")
			Click("NextDealButton")
		End While
	End Sub

	''' <summary>Every card of the deck as PickRandomCard writes it, but those left out, each followed by "»".</summary>
	Private Function DeckWithout(ByVal ParamArray strLeftOut() As String) As String
		Dim strDeck As String = ""
		For Each strSuit In {"d", "h", "s", "c"}
			For intNo = 1 To 13
				' Suit letter, two-digit number, 2 for diamonds and hearts or 1 for spades and
				' clubs, then » and the value. An ace is AC and a face card counts 10, so the king
				' of clubs is c131»10 and the ace of diamonds is d012»AC.
				Dim strCard = strSuit & intNo.ToString("00") & If(strSuit = "d" Or strSuit = "h", "2", "1") & "»" & If(intNo = 1, "AC", Math.Min(intNo, 10))
				' Left-out cards are matched as whole strings, so a card written in any other form
				' is not left out and stays in the deck.
				If Array.IndexOf(strLeftOut, strCard) < 0 Then strDeck &= strCard & "»"
			Next
		Next
		Return strDeck
	End Function

	''' <summary>Hits once for each card given, from HitButton2 on, each card forced as the only one left out of the player's list.</summary>
	Private Sub Hit(ByVal rig As RiggedTable, ByVal ParamArray strCards() As String)
		For intHit = 0 To strCards.Length - 1
			' The list is rebuilt before each hit, so each hit has exactly one card it can take,
			' and cards from earlier hits are not kept in it.
			rig.PlayerCards = DeckWithout(strCards(intHit))
			' The first card given is clicked on HitButton2, so a third card given goes through
			' HitButton4.
			Click("HitButton" & (intHit + 2))
		Next
	End Sub

	Private Function Tally(ByVal strWho As String) As Integer
		' Reads a tally that Stand writes into the info label: with strWho "D", the text
		' "intDCardTally: 18" gives 18. The matched digits are converted to Integer on return.
		Return Regex.Match(Ctl("InfoLabel").Text, "int" & strWho & "CardTally: (\d+)").Groups(1).Value
	End Function

	<Fact>
	Public Sub DealShowsTwoCardsEachAndTakesBet()
		Open()
		Deal()
		Assert.True(Ctl("CardPa").Visible And Ctl("CardPb").Visible And Ctl("CardDa").Visible)
		Assert.True(Ctl("DealersHiddenCard").Visible)
		' A lower child index is nearer the front of the z-order, so the hidden card lies over the
		' dealer's second card.
		Assert.True(Table.Controls.GetChildIndex(Ctl("DealersHiddenCard")) < Table.Controls.GetChildIndex(Ctl("CardDb")))
		' A new player starts at 500 and the deal takes the bet of 20: 500 - 20 = 480.
		Assert.Equal("480", Ctl("BankAmount").Text)
		Assert.True(Ctl("HitButton2").Visible)
	End Sub

	<Fact>
	Public Sub HitShowsThirdCard()
		Open()
		DealHittable()
		Click("HitButton2")
		Assert.True(Ctl("CardPc").Visible)
		Assert.True(Ctl("HitButton3").Visible)
		Assert.True(Ctl("HitButton3").Enabled Or Ctl("HitButton3").Text = "Blackjack" Or Ctl("HitButton3").Text = "Busted")
	End Sub

	<Fact>
	Public Sub StandPlaysDealerAndSavesBank()
		File.WriteAllText("savedgames.bj", "BANKDATA:ann:500[bob:320[")
		Open()
		Deal("ann")
		Click("StandButton")
		Assert.False(Ctl("DealersHiddenCard").Visible)
		Assert.True(Ctl("CardDb").Visible)
		Assert.Contains("intP1CardTally: ", Ctl("InfoLabel").Text)
		Assert.Contains("intDCardTally: ", Ctl("InfoLabel").Text)
		' ann starts from the stored 500, so a loss leaves 480 and a win adds 40 to make 520.
		Assert.Contains(Ctl("BankAmount").Text, {"480", "520"})
		' Only ann's entry is rewritten; bob's entry after it stays as it was.
		Assert.Equal("BANKDATA:ann:" & Ctl("BankAmount").Text & "[bob:320[", SavedGame())
		Assert.True(Ctl("NextDealButton").Visible)
	End Sub

	<Fact>
	Public Sub NextDealDealsFreshHand()
		Open()
		DealHittable()
		Click("HitButton2")
		Click("StandButton")
		Click("NextDealButton")
		Assert.False(Ctl("CardPc").Visible Or Ctl("CardDc").Visible)
		Assert.True(Ctl("CardPa").Visible And Ctl("CardPb").Visible And Ctl("CardDa").Visible And Ctl("CardDb").Visible)
		Assert.True(Ctl("DealersHiddenCard").Visible)
		' The file holds the bank after the last hand, and the fresh deal takes another 20 from
		' it. Splitting "BANKDATA:ann:520[" on ':' gives "520[", trimmed to 520, so the label must
		' show 500.
		Assert.Equal(CStr(CInt(SavedGame().Split(":"c)(2).TrimEnd("["c)) - 20), Ctl("BankAmount").Text)
	End Sub

	<Fact>
	Public Sub StandDecidesWinnerAndPaysWins()
		Dim rig As New RiggedTable
		Open(rig)
		DealHittable()
		Dim intBank As Integer = Ctl("BankAmount").Text
		' The eighth card, the last slot's, takes the hand over 21.
		rig.SetPlayer(5, 0)
		' 5 + 2 + 2 + 2 + 2 + 3 = 16 after the first five hits, and the king makes 26. Six hits
		' fill CardPc through CardPh.
		Hit(rig, "c021»2", "d022»2", "h022»2", "s021»2", "c031»3", "c131»10")
		Assert.True(Ctl("CardPh").Visible)
		rig.SetDealer(18, 0)
		Click("StandButton")
		Assert.Contains("ann busted", Ctl("InfoLabel").Text)
		Assert.Contains("Dealer wins", Ctl("InfoLabel").Text)
		' The bet was taken at the deal and a bust adds nothing, so the saved bank equals the bank
		' read before the hits.
		Assert.Equal("BANKDATA:ann:" & intBank & "[", SavedGame())

		' Player, dealer, what the hand adds to the bank after the bet of 20 was taken.
		For Each intCase In {({20, 18, 40}), ({18, 20, 0}), ({21, 19, 40})}
			Click("NextDealButton")
			' SetPlayer clears PlayerBlackjack, so 21 here is paid like any other win: 40.
			rig.SetPlayer(intCase(0), 0)
			rig.SetDealer(intCase(1), 0)
			Click("StandButton")
			Assert.DoesNotContain("busted", Ctl("InfoLabel").Text)
			Assert.Contains(If(intCase(2) > 0, "ann wins", "Dealer wins"), Ctl("InfoLabel").Text)
			' NextDeal took 20 before the stand, so the first case moves the bank by 40 - 20 = +20
			' and a loss moves it by -20.
			intBank += intCase(2) - 20
			Assert.Equal("BANKDATA:ann:" & intBank & "[", SavedGame())
		Next
	End Sub

	<Fact>
	Public Sub AcesComeDownOnceDuringTheHand()
		Dim rig As New RiggedTable
		Open(rig)
		' With only the three aces left out, both cards of the deal must be two of them, so the
		' player starts on two aces.
		rig.PlayerCards = DeckWithout("d012»AC", "h012»AC", "s011»AC")
		Deal()
		Assert.True(Ctl("HitButton2").Enabled)
		' These hits go through HitButton2 to HitButton4, and HitButton5 is the next button, which
		' the test expects to read Busted.
		Hit(rig, "c051»5", "c101»10", "h052»5")
		Assert.Equal("Busted", Ctl("HitButton5").Text)
		rig.SetDealer(18, 0)
		Click("StandButton")
		' Every card at its lowest, 1 + 1 + 5 + 10 + 5, gives 22, so the stand must not take
		' another 10 off.
		Assert.Equal(22, Tally("P1"))
	End Sub

	<Fact>
	Public Sub PlayerAcesComeDownAtStand()
		Dim rig As New RiggedTable
		Open(rig)
		Deal()
		' Each case is the tally, the ace count and the tally expected after the stand. Each ace
		' takes 10 off while the tally is over 21: 25 with one ace gives 15, 32 with two goes to
		' 22 and then 12, and 25 with none stays at 25.
		For Each intCase In {({25, 1, 15}), ({32, 2, 12}), ({25, 0, 25})}
			rig.SetPlayer(intCase(0), intCase(1))
			rig.SetDealer(18, 0)
			Click("StandButton")
			Assert.Equal(intCase(2), Tally("P1"))
			Click("NextDealButton")
		Next
	End Sub

	<Fact>
	Public Sub DealerDrawsAtSeventeenAndStopsAbove()
		Dim rig As New RiggedTable
		Open(rig)
		Deal()
		rig.SetDealer(17, 0)
		Click("StandButton")
		Assert.True(Ctl("CardDc").Visible)
		' Any third card adds at least 1 to 17, so only the draw itself is checked, not its value.
		Assert.True(Tally("D") > 17)

		Click("NextDealButton")
		rig.SetDealer(18, 0)
		Click("StandButton")
		Assert.False(Ctl("CardDc").Visible)
		Assert.Equal(18, Tally("D"))
	End Sub

	<Fact>
	Public Sub DealerBustsOnItsFinalTallyOnly()
		Dim rig As New RiggedTable
		Open(rig)
		Deal()
		rig.SetPlayer(15, 0)
		rig.SetDealer(5, 0)
		' Only the two tens are missing from the dealer's list, so the dealer draws them: 5 goes
		' to 15, still under 17, and then to 25.
		rig.DealerCards = DeckWithout("c101»10", "h102»10")
		Click("StandButton")
		Assert.Equal(25, Tally("D"))
		Assert.Contains("Dealer busted", Ctl("InfoLabel").Text)
		Assert.Contains("ann wins", Ctl("InfoLabel").Text)

		Click("NextDealButton")
		rig.SetPlayer(17, 0)
		rig.SetDealer(17, 0)
		' The only card left is an ace. 17 + 11 = 28 passes 21 but comes down to 18, and only that
		' final tally decides, so the dealer does not bust and beats the player's 17.
		rig.DealerCards = DeckWithout("d012»AC")
		Click("StandButton")
		Assert.Equal(18, Tally("D"))
		Assert.DoesNotContain("Dealer busted", Ctl("InfoLabel").Text)
		Assert.Contains("Dealer wins", Ctl("InfoLabel").Text)
	End Sub

	<Fact>
	Public Sub NoCardIsDealtTwiceIntoOneHand()
		Dim rig As New RiggedTable
		Open(rig)
		DealHittable()
		Hit(rig, "c131»10")
		' The forced card must be the one appended to the list.
		Assert.EndsWith("c131»10»", rig.PlayerCards)

		rig.DealerCards = DeckWithout("d012»AC")
		rig.SetDealer(17, 0)
		Click("StandButton")
		Assert.EndsWith("d012»AC»", rig.DealerCards)
	End Sub
End Class
