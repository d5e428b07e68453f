''' <summary>
''' Holds all game state for one player in fields. A hand goes from a deal (HitDealButton or
''' NextDealButton) through hits to Stand, and Stand writes the balance back to the save file. The
''' save file name is a relative path, so it resolves against the current working directory, while
''' card images are loaded from the application base directory.
''' </summary>
Public Class BlackjackForm

	'CONSTANT
	Private Const SAVEDGAMEFILE As String = "savedgames.bj"
	'PROTECTED
	Protected PlayerP1Name As String
	Protected PlayerP1Account As Integer = 0
	''' <summary>
	''' Player turn counter. It is 1 before a deal and 2 after the first two cards, and each hit
	''' adds 1. The hit handlers act only at 2 or more, and the deal handler only at 1. Stand sets
	''' it to 0, so nothing but NextDealButton can start the next hand.
	''' </summary>
	Protected intTurnNumber As Integer = 0
	''' <summary>
	''' Dealer turn counter. It starts at 1 and goes up by one for each card the dealer draws after
	''' the first two, so 1, 2, 3 and 4 mean zero to three extra cards.
	''' </summary>
	Protected intDTurnNumber As Integer = 0
	Protected intP1CardTally As Integer = 0
	Protected intP1CardValue As Integer = 0
	Protected intd1CardValue As Integer = 0
	Protected intDCardTally As Integer = 0
	Protected intBetAmount As Integer = 0
	Protected intNumberofAces As Integer = 0
	Protected intNumberofDAces As Integer = 0
	Protected intHadAces As Integer = 0
	Protected intHadDAces As Integer = 0
	Protected intNumofDCards As Integer = 0
	''' <summary>
	''' Cards already dealt this hand, each entry followed by "»". They are searched with InStr to
	''' avoid dealing the same card twice.
	''' </summary>
	Protected arrListofP1Cards As String
	Protected arrListofDCards As String
	Protected intUpdateAccountFound As Integer = 0
	Protected intDealerBlackjack As Integer = 0
	Protected PlayerBlackjack As Integer = 0
	Protected intP1Stop As Integer = 0
	Protected strUpdatedBankAccounts As String = ""
	Protected intP1Busted As Integer = 0
	Protected intDealerBusted As Integer = 0
	Protected intPlayerWins As Integer = 0
	Protected intDealerWins As Integer = 0
	''' <summary>
	''' First reduced player tally found to be 21 or less. A hit's tally takes it and clears it, so
	''' the next card adds to that tally.
	''' </summary>
	Protected intNewBestFound As Integer = 0
	Protected AceIndex As Integer = 0
	Protected intAboutShown As Integer = 0


	''' <summary>
	''' Clearing the field and showing the entry controls again lets a different name be loaded
	''' without restarting.
	''' </summary>
	Private Sub NametagP1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NametagP1.Click
		NameEntry.Visible = True
		NameEntry.Focus()
		NameEntry.Text = ""
		GoButton.Visible = True
		CancelButton.Visible = True
	End Sub

	''' <summary>
	''' Loads or creates the bank record for the entered name. The save file is a single line: a
	''' "BANKDATA:" header followed by "name:amount[" records. For example
	''' "BANKDATA:ann:500[bob:320[" holds two players.
	''' </summary>
	Private Sub GoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoButton.Click
		Dim sr As System.IO.StreamReader
		Dim sw As System.IO.StreamWriter
		Dim swNewData As System.IO.StreamWriter
		Dim stlSavedGame As String
		Dim arrLines() As String
		Dim arrd() As String
		Dim intP1BankAmount As Integer
		Dim J As Integer = 0
		Dim x As Integer
		Dim y As Integer = 0
		Dim intloadScreen As Integer = 0
		Try
			PlayerP1Name = NameEntry.Text
			NametagP1.Text = PlayerP1Name
			NameEntry.Visible = False
			GoButton.Visible = False
			CancelButton.Visible = False
			y = 0
			J = 0
			' With an empty name the save file is not touched and the label asks for a name
			' instead.
			If PlayerP1Name <> "" Then
				If System.IO.File.Exists(SAVEDGAMEFILE) = False Then
					'file doesn't exist, so create it and an empty record
					Try
						swNewData = System.IO.File.CreateText(SAVEDGAMEFILE)
						intP1BankAmount = 500
						PlayerP1Account = intP1BankAmount
						BankAmount.Text = PlayerP1Account.ToString
						' Only a newly created file gets the "BANKDATA:" header. Later players are
						' appended after it on the same line, without a header.
						swNewData.Write("BANKDATA:" & PlayerP1Name & ":" & intP1BankAmount & "[")
						swNewData.Flush() 'All data written to the file
						swNewData.Close()
						y = 1
						intloadScreen = 1
					Catch exp As Exception
						InfoLabel.Text &= "Error Reading Saved Game File"
					End Try
				Else
					'file exists
					Try
						If y = 0 Then
							sr = System.IO.File.OpenText(SAVEDGAMEFILE)
							' Only the first line is parsed, because every record is written onto
							' that one line.
							stlSavedGame = sr.ReadLine
							' Strips the header so that every piece left after the split is a
							' "name:amount" record.
							stlSavedGame = Replace(stlSavedGame, "BANKDATA:", "")
							' The trailing "[" leaves an empty last element. "ann:500[bob:320["
							' splits into {"ann:500", "bob:320", ""}, which is why x is Length - 1
							' and the loop runs to x - 1.
							arrLines = Split(stlSavedGame, "[")
							x = arrLines.Length - 1
							For J = 0 To x - 1
								' The format relies on names containing neither ":" nor "[", since
								' those characters would split one record into extra fields.
								arrd = Split(arrLines(J), ":")
								' Only an exact name match counts. The equality test rules out
								' stored names that merely contain the entered one.
								If InStr(arrd(0), PlayerP1Name) And arrd(0) = PlayerP1Name Then
									'Found these saved details
									y = 1
									PlayerP1Account = arrd(1)
									BankAmount.Text = arrd(1)
									intP1BankAmount = PlayerP1Account
									Exit For
								End If
							Next
							' Reads through the lines after the first. They take no part in the
							' lookup.
							While Not stlSavedGame Is Nothing
								stlSavedGame = sr.ReadLine()
							End While
							sr.Close()
						End If
					Catch exp As Exception
						If Not sr Is Nothing Then sr.Close()
						InfoLabel.Text &= exp.Message
					End Try
					Try
						' y is still 0 when no record matched, or when reading failed before a
						' match. In both cases a new record with 500 is appended.
						If y = 0 Then 'Going with a new bank amount
							intP1BankAmount = 500
							sw = System.IO.File.AppendText(SAVEDGAMEFILE)
							sw.Write(PlayerP1Name & ":" & intP1BankAmount & "[")
							sw.Flush()
							sw.Close()
							intloadScreen = 1
							y = 1
							PlayerP1Account = intP1BankAmount
							BankAmount.Text = CStr(PlayerP1Account)
						End If
					Catch exp As Exception
						InfoLabel.Text &= "Error Saving Game File " & exp.Message
					End Try
				End If
				' intloadScreen is 1 only when a new record was written, so new players get
				' "Welcome" and returning players get "Hello".
				If intloadScreen = 1 Then
					MessageBox.Show("Welcome " & PlayerP1Name, _
					PlayerP1Name & " bank: " & "$" & PlayerP1Account, _
					MessageBoxButtons.OK, MessageBoxIcon.Information)
					HitDealButton.Enabled = True
					HitDealButton.Text = "» BET " & intBetAmount & " «"
				Else
					HitDealButton.Enabled = True
					HitDealButton.Text = "» BET " & intBetAmount & " «"
					MessageBox.Show("Hello " & PlayerP1Name, _
					PlayerP1Name & " bank: " & "$" & PlayerP1Account, _
					MessageBoxButtons.OK, MessageBoxIcon.Information)
				End If
			Else
				NametagP1.Text = "Click here to enter a Player Name"
				NameEntry.Visible = False
				GoButton.Visible = False
				CancelButton.Visible = False
			End If
			' Runs on both paths. With an empty name the balance from the last load, or 0, stays
			' on screen.
			BankAmount.Text = CStr(PlayerP1Account)
			BetBox.Enabled = True
			BankAmount.Enabled = True
		Catch exp As Exception
		End Try
		'Clear the variables
		intP1BankAmount = 0
		stlSavedGame = Nothing
		arrLines = Nothing
		x = 0
		arrd = Nothing
		J = 0
		y = 0
		intloadScreen = 0
	End Sub

	Private Sub BlackjackForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim intRandomValue As Integer   'Seed value
		Try
			Randomize(intRandomValue)       'Initialize random number generator
			intRandomValue = Now.Second     'Use system time
			BetBox.Enabled = False
			HitDealButton.Text = "» BET 10 «"
			HitDealButton.Enabled = False
			StandButton.Enabled = False
			NameEntry.Visible = True
			GoButton.Visible = True
			CancelButton.Visible = True
			DealersHiddenCard.Visible = False
			NameEntry.Focus()
			intTurnNumber = 1
			intDTurnNumber = 1
			HitButton2.Visible = False
			HitButton2.Enabled = False
			HitButton3.Visible = False
			HitButton3.Enabled = False
			HitButton4.Visible = False
			HitButton4.Enabled = False
			HitButton5.Visible = False
			HitButton5.Enabled = False
			HitButton6.Visible = False
			HitButton6.Enabled = False
			HitButton7.Visible = False
			HitButton7.Enabled = False
			HitButton8.Visible = False
			HitButton8.Enabled = False
			NextDealButton.Visible = False
			NextDealButton.Visible = False
			CardDa.Visible = False
			CardDb.Visible = False
			CardDc.Visible = False
			CardDd.Visible = False
			CardDe.Visible = False
			CardPa.Visible = False
			CardPb.Visible = False
			CardPc.Visible = False
			CardPd.Visible = False
			CardPe.Visible = False
			CardPf.Visible = False
			CardPg.Visible = False
			CardPh.Visible = False
		Catch exp As Exception
		End Try
		intRandomValue = Nothing    'Clear the variable
	End Sub

	Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
		NameEntry.Visible = False
		GoButton.Visible = False
		CancelButton.Visible = False
	End Sub

	''' <summary>
	''' Deals the first hand after loading: two cards each, and the bet taken from the account.
	''' intTurnNumber must be 1 on entry so it becomes 2 here. Later hands use NextDealButton_Click,
	''' which repeats these steps after resetting the hand.
	''' </summary>
	Public Sub DealFirstHand()
		'DealFirstHand
		Dim HoldCard As New PickRandomCard   'create class object

		Dim strSuit As String = ""
		Dim strCardType As String = ""
		Dim strNo As String = ""
		Dim arrNo() As String
		Dim strCardNo As String = ""


		Try
			StandButton.Enabled = True
			BetBox.Enabled = False
			HitDealButton.Text = "» HIT «"
			intTurnNumber = intTurnNumber + 1

			'First Card
			strCardNo = HoldCard.clsRandomCard
			' The duplicate check covers only the list named here. The lists are emptied at each
			' new deal, so any card can come up again in the next hand.
			While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
				strCardNo = HoldCard.clsRandomCard
			End While
			arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

			'Break card header into suit and card no.
			strSuit = strCardNo.Substring(0, 1)
			' The first character and the next two form the image file name, cards/_ plus those
			' three characters plus .png, under the application directory.
			strCardType = strCardNo.Substring(1, 2)

			'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
			arrNo = Split(strCardNo, "»")
			' The value is the part after "»". The ace marker "AC" is swapped for 11 here, and any
			' other value must be numeric for CInt below.
			strNo = arrNo(1)
			If strNo = "AC" Then
				strNo = "11"
				intNumberofAces = intNumberofAces + 1
			End If

			'Show the pic
			CardPa.Visible = True
			' A missing image file throws, and the enclosing Try ends the deal at this point. The
			' bet deduction and the dealer cards further down are then skipped.
			CardPa.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

			'Assign value to the player
			intP1CardValue = CInt(strNo)   'Determine card value
			intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

			'Second Card
			strCardNo = HoldCard.clsRandomCard
			While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
				strCardNo = HoldCard.clsRandomCard
			End While
			arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

			'Break card header into suit and card no.
			strSuit = strCardNo.Substring(0, 1)
			strCardType = strCardNo.Substring(1, 2)

			'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
			arrNo = Split(strCardNo, "»")
			strNo = arrNo(1)
			If strNo = "AC" Then
				strNo = "11"
				intNumberofAces = intNumberofAces + 1
			End If

			'Show the pic
			CardPb.Visible = True
			CardPb.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

			'Assign value to the player
			intP1CardValue = CInt(strNo)   'Determine card value
			intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

			'Take the bet amount from the bank die if lucky enough to split and do it all again
			PlayerP1Account = PlayerP1Account - intBetAmount
			BankAmount.Text = PlayerP1Account

			'The Dealer next

			'First Card
			strCardNo = HoldCard.clsRandomCard
			While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
				strCardNo = HoldCard.clsRandomCard
			End While
			arrListofDCards = arrListofDCards & strCardNo & "»"   'Add this card to dealers list

			'Break card header into suit and card no.
			strSuit = strCardNo.Substring(0, 1)
			strCardType = strCardNo.Substring(1, 2)

			'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
			arrNo = Split(strCardNo, "»")
			strNo = arrNo(1)
			If strNo = "AC" Then
				strNo = "11"
				intNumberofDAces = intNumberofDAces + 1
			End If

			'Show the pic
			CardDa.Visible = True
			CardDa.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

			'Assign value to the dealer
			intd1CardValue = CInt(strNo)   'Determine card value
			intDCardTally = intDCardTally + intd1CardValue  'Add value to the tally

			'Second Card
			strCardNo = HoldCard.clsRandomCard
			While InStr(arrListofDCards, strCardNo) <> 0   'Get a new card if this card is already used
				strCardNo = HoldCard.clsRandomCard
			End While
			arrListofDCards = arrListofDCards & strCardNo & "»"   'Add this card to dealers list

			'Break card header into suit and card no.
			strSuit = strCardNo.Substring(0, 1)
			strCardType = strCardNo.Substring(1, 2)

			'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
			arrNo = Split(strCardNo, "»")
			strNo = arrNo(1)
			If strNo = "AC" Then
				strNo = "11"
				intNumberofDAces = intNumberofDAces + 1
			End If
			' intTurnNumber was raised to 2 above, so on a normal deal the second dealer card is
			' always counted.
			If intTurnNumber = 2 Then
				'Show the pic
				CardDb.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

				'Assign value to the dealer
				intd1CardValue = CInt(strNo)   'Determine card value
				intDCardTally = intDCardTally + intd1CardValue  'Add value to the tally
				CardDb.Visible = True
			End If
			' DealersHiddenCard has the same location as CardDb and was added to Controls first,
			' which puts it on top in the z-order. The dealer's second card stays covered until
			' Stand hides it.
			DealersHiddenCard.Visible = True
			DealersHiddenCard.Visible = True
			' All hit buttons and NextDealButton sit at the same spot. Each click hides the
			' current button and the next deal step shows the next one, so only one is visible at
			' a time.
			HitButton2.Visible = True
			HitButton2.Enabled = True
			HitDealButton.Enabled = False
			If intP1CardTally = 21 Then
				PlayerBlackjack = 1
				HitButton2.Text = "Blackjack"
				HitButton2.Enabled = False
			End If
			' Two aces make 22, which is not busted: the next hit or Stand brings an ace down to 1.
			If intP1CardTally > 21 And intNumberofAces = 0 Then
				intP1Busted = 1
				HitButton2.Text = "Busted"
				HitButton2.Enabled = False
			End If
			If intDCardTally = 21 Then
				intDealerBlackjack = 1
			End If
		Catch exp As Exception
		End Try
		HoldCard = Nothing      'Remove class object from memory

		'Clear the variables
		strSuit = Nothing
		strCardType = Nothing
		strNo = Nothing
		arrNo = Nothing
		strCardNo = Nothing
	End Sub

	''' <summary>
	''' Deals one player hit. The card slot and the next hit button depend on intTurnNumber: turn 2
	''' goes to CardPc with HitButton3, up to turn 7 with CardPh.
	''' </summary>
	Public Sub DealNextHand()
		'Takes place after the first turn
		Dim HoldCard As New PickRandomCard   'create class object

		Dim strSuit As String = ""
		Dim strCardType As String = ""
		Dim strNo As String = ""
		Dim arrNo() As String
		Dim strCardNo As String = ""


		Try
			If intTurnNumber = 2 Then
				'Next Card
				strCardNo = HoldCard.clsRandomCard
				While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
					strCardNo = HoldCard.clsRandomCard
				End While
				arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

				'Break card header into suit and card no.
				strSuit = strCardNo.Substring(0, 1)
				strCardType = strCardNo.Substring(1, 2)

				'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
				arrNo = Split(strCardNo, "»")
				strNo = arrNo(1)
				If strNo = "AC" Then
					strNo = "11"
					intNumberofAces = intNumberofAces + 1
				End If
				'Show the pic
				CardPc.Visible = True
				CardPc.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

				'Assign value to the player
				intP1CardValue = CInt(strNo)   'Determine card value
				intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

				HitButton3.Visible = True
				HitButton3.Enabled = True

				'Are we close to 21?
				If intP1CardTally >= 21 Then
					If intP1CardTally = 21 Then
						PlayerBlackjack = 1
					End If
					If intP1CardTally > 21 Then
						If intNumberofAces > 0 Then
							' Each ace counted at 11 is brought down by 10, and the first tally
							' that reaches 21 or less is kept. For example, 11 + 9 + 5 = 25 with
							' one ace gives 15. The aces brought down to reach it leave
							' intNumberofAces, which counts the aces still at 11.
							For AceIndex = 0 To intNumberofAces - 1
								intP1CardTally = intP1CardTally - 10
								intHadAces = 1
								If intNewBestFound = 0 Then
									intNumberofAces = intNumberofAces - 1
									If intP1CardTally <= 21 Then
										intNewBestFound = intP1CardTally
									End If
								End If
							Next
						End If
					End If
				End If
				'So we have a new best card tally
				If intNewBestFound > 0 Then
					intP1CardTally = intNewBestFound
					intNewBestFound = 0
				End If
				If intP1CardTally = 21 Then PlayerBlackjack = 1

				If intP1CardTally = 21 Then
					PlayerBlackjack = 1
					HitButton3.Text = "Blackjack"
					HitButton3.Enabled = False
				End If
				If intP1CardTally > 21 Then
					intP1Busted = 1
					HitButton3.Text = "Busted"
					HitButton3.Enabled = False
				End If
			End If
			If intTurnNumber = 3 Then
				'Next Card
				strCardNo = HoldCard.clsRandomCard
				While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
					strCardNo = HoldCard.clsRandomCard
				End While
				arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

				'Break card header into suit and card no.
				strSuit = strCardNo.Substring(0, 1)
				strCardType = strCardNo.Substring(1, 2)

				'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
				arrNo = Split(strCardNo, "»")
				strNo = arrNo(1)
				If strNo = "AC" Then
					strNo = "11"
					intNumberofAces = intNumberofAces + 1
				End If
				'Show the pic
				CardPd.Visible = True
				CardPd.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

				'Assign value to the player
				intP1CardValue = CInt(strNo)   'Determine card value
				intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

				HitButton4.Visible = True
				HitButton4.Enabled = True

				'Are we close to 21?
				If intP1CardTally >= 21 Then
					If intP1CardTally = 21 Then
						PlayerBlackjack = 1
					End If
					If intP1CardTally > 21 Then
						If intNumberofAces > 0 Then
							For AceIndex = 0 To intNumberofAces - 1
								intP1CardTally = intP1CardTally - 10
								intHadAces = 1
								If intNewBestFound = 0 Then
									intNumberofAces = intNumberofAces - 1
									If intP1CardTally <= 21 Then
										intNewBestFound = intP1CardTally
									End If
								End If
							Next
						End If
					End If
				End If
				'So we have a new best card tally
				If intNewBestFound > 0 Then
					intP1CardTally = intNewBestFound
					intNewBestFound = 0
				End If
				If intP1CardTally = 21 Then PlayerBlackjack = 1

				If intP1CardTally = 21 Then
					PlayerBlackjack = 1
					HitButton4.Text = "Blackjack"
					HitButton4.Enabled = False
				End If
				If intP1CardTally > 21 Then
					intP1Busted = 1
					HitButton4.Text = "Busted"
					HitButton4.Enabled = False
				End If
			End If
			If intTurnNumber = 4 Then
				'Next Card
				strCardNo = HoldCard.clsRandomCard
				While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
					strCardNo = HoldCard.clsRandomCard
				End While
				arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

				'Break card header into suit and card no.
				strSuit = strCardNo.Substring(0, 1)
				strCardType = strCardNo.Substring(1, 2)

				'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
				arrNo = Split(strCardNo, "»")
				strNo = arrNo(1)
				If strNo = "AC" Then
					strNo = "11"
					intNumberofAces = intNumberofAces + 1
				End If
				'Show the pic
				CardPe.Visible = True
				CardPe.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

				'Assign value to the player
				intP1CardValue = CInt(strNo)   'Determine card value
				intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

				HitButton5.Visible = True
				HitButton5.Enabled = True

				'Are we close to 21?
				If intP1CardTally >= 21 Then
					If intP1CardTally = 21 Then
						PlayerBlackjack = 1
					End If
					If intP1CardTally > 21 Then
						If intNumberofAces > 0 Then
							For AceIndex = 0 To intNumberofAces - 1
								intP1CardTally = intP1CardTally - 10
								intHadAces = 1
								If intNewBestFound = 0 Then
									intNumberofAces = intNumberofAces - 1
									If intP1CardTally <= 21 Then
										intNewBestFound = intP1CardTally
									End If
								End If
							Next
						End If
					End If
				End If
				'So we have a new best card tally
				If intNewBestFound > 0 Then
					intP1CardTally = intNewBestFound
					intNewBestFound = 0
				End If
				If intP1CardTally = 21 Then PlayerBlackjack = 1

				If intP1CardTally = 21 Then
					PlayerBlackjack = 1
					HitButton5.Text = "Blackjack"
					HitButton5.Enabled = False
				End If
				If intP1CardTally > 21 Then
					intP1Busted = 1
					HitButton5.Text = "Busted"
					HitButton5.Enabled = False
				End If
			End If
			If intTurnNumber = 5 Then
				'Next Card
				strCardNo = HoldCard.clsRandomCard
				While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
					strCardNo = HoldCard.clsRandomCard
				End While
				arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

				'Break card header into suit and card no.
				strSuit = strCardNo.Substring(0, 1)
				strCardType = strCardNo.Substring(1, 2)

				'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
				arrNo = Split(strCardNo, "»")
				strNo = arrNo(1)
				If strNo = "AC" Then
					strNo = "11"
					intNumberofAces = intNumberofAces + 1
				End If
				'Show the pic
				CardPf.Visible = True
				CardPf.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

				'Assign value to the player
				intP1CardValue = CInt(strNo)   'Determine card value
				intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

				HitButton6.Visible = True
				HitButton6.Enabled = True

				'Are we close to 21?
				If intP1CardTally >= 21 Then
					If intP1CardTally = 21 Then
						PlayerBlackjack = 1
					End If
					If intP1CardTally > 21 Then
						If intNumberofAces > 0 Then
							For AceIndex = 0 To intNumberofAces - 1
								intP1CardTally = intP1CardTally - 10
								intHadAces = 1
								If intNewBestFound = 0 Then
									intNumberofAces = intNumberofAces - 1
									If intP1CardTally <= 21 Then
										intNewBestFound = intP1CardTally
									End If
								End If
							Next
						End If
					End If
				End If
				'So we have a new best card tally
				If intNewBestFound > 0 Then
					intP1CardTally = intNewBestFound
					intNewBestFound = 0
				End If
				If intP1CardTally = 21 Then PlayerBlackjack = 1

				If intP1CardTally = 21 Then
					PlayerBlackjack = 1
					HitButton6.Text = "Blackjack"
					HitButton6.Enabled = False
				End If
				If intP1CardTally > 21 Then
					intP1Busted = 1
					HitButton6.Text = "Busted"
					HitButton6.Enabled = False
				End If
			End If
			If intTurnNumber = 6 Then
				'Next Card
				strCardNo = HoldCard.clsRandomCard
				While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
					strCardNo = HoldCard.clsRandomCard
				End While
				arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

				'Break card header into suit and card no.
				strSuit = strCardNo.Substring(0, 1)
				strCardType = strCardNo.Substring(1, 2)

				'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
				arrNo = Split(strCardNo, "»")
				strNo = arrNo(1)
				If strNo = "AC" Then
					strNo = "11"
					intNumberofAces = intNumberofAces + 1
				End If
				'Show the pic
				CardPg.Visible = True
				CardPg.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

				'Assign value to the player
				intP1CardValue = CInt(strNo)   'Determine card value
				intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

				HitButton7.Visible = True
				HitButton7.Enabled = True

				'Are we close to 21?
				If intP1CardTally >= 21 Then
					If intP1CardTally = 21 Then
						PlayerBlackjack = 1
					End If
					If intP1CardTally > 21 Then
						If intNumberofAces > 0 Then
							For AceIndex = 0 To intNumberofAces - 1
								intP1CardTally = intP1CardTally - 10
								intHadAces = 1
								If intNewBestFound = 0 Then
									intNumberofAces = intNumberofAces - 1
									If intP1CardTally <= 21 Then
										intNewBestFound = intP1CardTally
									End If
								End If
							Next
						End If
					End If
				End If
				'So we have a new best card tally
				If intNewBestFound > 0 Then
					intP1CardTally = intNewBestFound
					intNewBestFound = 0
				End If
				If intP1CardTally = 21 Then PlayerBlackjack = 1

				If intP1CardTally = 21 Then
					PlayerBlackjack = 1
					HitButton7.Text = "Blackjack"
					HitButton7.Enabled = False
				End If
				If intP1CardTally > 21 Then
					intP1Busted = 1
					HitButton7.Text = "Busted"
					HitButton7.Enabled = False
				End If
			End If
			' CardPh is the last player slot and HitButton8 has no Click handler, so a hand holds
			' at most eight player cards.
			If intTurnNumber = 7 Then
				'Next Card
				strCardNo = HoldCard.clsRandomCard
				While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
					strCardNo = HoldCard.clsRandomCard
				End While
				arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

				'Break card header into suit and card no.
				strSuit = strCardNo.Substring(0, 1)
				strCardType = strCardNo.Substring(1, 2)

				'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
				arrNo = Split(strCardNo, "»")
				strNo = arrNo(1)
				If strNo = "AC" Then
					strNo = "11"
					intNumberofAces = intNumberofAces + 1
				End If
				'Show the pic
				CardPh.Visible = True
				CardPh.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

				'Assign value to the player
				intP1CardValue = CInt(strNo)   'Determine card value
				intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

				'Are we close to 21?
				If intP1CardTally >= 21 Then
					If intP1CardTally = 21 Then
						PlayerBlackjack = 1
					End If
					If intP1CardTally > 21 Then
						If intNumberofAces > 0 Then
							For AceIndex = 0 To intNumberofAces - 1
								intP1CardTally = intP1CardTally - 10
								intHadAces = 1
								If intNewBestFound = 0 Then
									intNumberofAces = intNumberofAces - 1
									If intP1CardTally <= 21 Then
										intNewBestFound = intP1CardTally
									End If
								End If
							Next
						End If
					End If
				End If
				'So we have a new best card tally
				If intNewBestFound > 0 Then
					intP1CardTally = intNewBestFound
					intNewBestFound = 0
				End If
				If intP1CardTally = 21 Then PlayerBlackjack = 1
				If intP1CardTally > 21 Then intP1Busted = 1
			End If
			' Advances even past 7, where no branch matches and nothing more is dealt.
			intTurnNumber = intTurnNumber + 1
		Catch exp As Exception
		End Try
		HoldCard = Nothing      'Remove class object from memory

		'Clear the variables
		strSuit = Nothing
		strCardType = Nothing
		strNo = Nothing
		arrNo = Nothing
		strCardNo = Nothing
	End Sub

	Private Sub HitDealButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HitDealButton.Click
		'This button is both hit and deal
		Try
			' Only the very first deal after loading goes through this button. Later deals come
			' from NextDealButton.
			If intTurnNumber = 1 Then 'First Turn
				HitDealButton.Enabled = False
				HitDealButton.Visible = False
				DealFirstHand()  'Deal out the first hand
			End If
		Catch exp As Exception
		End Try
	End Sub

	''' <summary>
	''' The Click handlers for HitButton2 to HitButton7 all run the same guard and hand over to
	''' DealNextHand.
	''' </summary>
	Private Sub HitButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HitButton2.Click
		'Deal next turn
		Try
			If intTurnNumber >= 2 Then
				HitButton2.Enabled = False
				HitButton2.Visible = False
				DealNextHand()
			End If
		Catch exp As Exception
		End Try
	End Sub

	Private Sub HitButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HitButton3.Click
		'Deal next turn
		Try
			If intTurnNumber >= 2 Then
				HitButton3.Enabled = False
				HitButton3.Visible = False
				DealNextHand()
			End If
		Catch exp As Exception
		End Try
	End Sub

	Private Sub HitButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HitButton4.Click
		'Deal next turn
		Try
			If intTurnNumber >= 2 Then
				HitButton4.Enabled = False
				HitButton4.Visible = False
				DealNextHand()
			End If
		Catch exp As Exception
		End Try
	End Sub

	Private Sub HitButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HitButton5.Click
		'Deal next turn
		Try
			If intTurnNumber >= 2 Then
				HitButton5.Enabled = False
				HitButton5.Visible = False
				DealNextHand()
			End If
		Catch exp As Exception
		End Try
	End Sub

	Private Sub HitButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HitButton6.Click
		'Deal next turn
		Try
			If intTurnNumber >= 2 Then
				HitButton6.Enabled = False
				HitButton6.Visible = False
				DealNextHand()
			End If
		Catch exp As Exception
		End Try
	End Sub

	Private Sub HitButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HitButton7.Click
		'Deal next turn
		Try
			If intTurnNumber >= 2 Then
				HitButton7.Enabled = False
				HitButton7.Visible = False
				DealNextHand()
			End If
		Catch exp As Exception
		End Try
	End Sub

	''' <summary>
	''' Plays the dealer's hand, reveals the dealer cards, writes the balance back to the save file,
	''' then resets the hand so that NextDealButton can deal again.
	''' </summary>
	Private Sub StandButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StandButton.Click
		Dim strCardNo As String = ""
		Dim arrNo() As String
		Dim arrd() As String
		Dim sr As System.IO.StreamReader
		Dim swNewData As System.IO.StreamWriter
		Dim stlSavedGame As String
		Dim arrLines() As String
		Dim intP1BankAmount As Integer
		Dim J As Integer = 0
		Dim x As Integer

		Dim strSuit As String = ""
		Dim strCardType As String = ""
		Dim strNo As String = ""

		Dim HoldCard As New PickRandomCard 'create class object

		Try
			'First off lets check if the Dealer turn # < 2 i.e 1 then he must hit onto the second turn.
			If intDCardTally = 21 Then
				intDealerBlackjack = 1
			End If
			If intDealerBlackjack = 0 Then 'We don't care if he had a blackjack
				' Turns dealer aces from 11 to 1 while the tally is over 21. Two aces, 22, become
				' 12 with one ace still counted at 11.
				While intDCardTally > 21 And intNumberofDAces >= 1
					' Dealer busted. Reset by taking away the value from the tally
					intHadDAces = 1
					intDCardTally = intDCardTally - 10
					intNumberofDAces = intNumberofDAces - 1
					If intDCardTally = 21 Then
						intDealerBlackjack = 1
					End If
				End While
			End If
			' The first dealer draw happens at 17 or less. Further draws in the loop below happen
			' only at 16 or less.
			If intDealerBlackjack = 0 Then 'We don't care if he had a blackjack
				'So we're here because the dealer is <=17
				If intDCardTally <= 17 Then
					'On the first turn the dealer must get another card
					strCardNo = HoldCard.clsRandomCard
					While InStr(arrListofDCards, strCardNo) <> 0   'Get a new card if this card is already used
						strCardNo = HoldCard.clsRandomCard
					End While
					arrListofDCards = arrListofDCards & strCardNo & "»"   'Add this card to dealers list

					'Break card header into suit and card no.
					strSuit = strCardNo.Substring(0, 1)
					strCardType = strCardNo.Substring(1, 2)

					'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
					arrNo = Split(strCardNo, "»")
					strNo = arrNo(1)
					If strNo = "AC" Then
						strNo = "11"
						intNumberofDAces = intNumberofDAces + 1
					End If

					'Show the pic
					DealersHiddenCard.BringToFront()
					CardDc.Visible = True
					CardDc.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

					'Assign value to the dealer
					intd1CardValue = CInt(strNo)   'Determine card value
					intDCardTally = intDCardTally + intd1CardValue  'Add value to the tally

					'Be a good opponent and let the player see what you have

					DealersHiddenCard.BringToFront()
					DealersHiddenCard.Visible = True

					If intDCardTally = 21 Then
						intDealerBlackjack = 1
					End If
					intDTurnNumber = intDTurnNumber + 1
				End If
				' Corrects an ace after the first draw. For example, 16 plus an ace at 11 is 27,
				' which becomes 17.
				While intDCardTally > 21 And intNumberofDAces >= 1
					' Dealer busted. Reset by taking away the value from the tally
					intHadDAces = 1
					intDCardTally = intDCardTally - 10
					intNumberofDAces = intNumberofDAces - 1
					If intDCardTally = 21 Then
						intDealerBlackjack = 1
					End If
				End While
				If intDTurnNumber = 1 And intDCardTally <= 17 Then
					'On the 2nd turn get dealer to hit only if he's still got less than 17
					strCardNo = HoldCard.clsRandomCard
					While InStr(arrListofDCards, strCardNo) <> 0   'Get a new card if this card is already used
						strCardNo = HoldCard.clsRandomCard
					End While
					arrListofDCards = arrListofDCards & strCardNo & "»"   'Add this card to dealers list

					'Break card header into suit and card no.
					strSuit = strCardNo.Substring(0, 1)
					strCardType = strCardNo.Substring(1, 2)

					'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
					arrNo = Split(strCardNo, "»")
					strNo = arrNo(1)
					If strNo = "AC" Then
						strNo = "11"
						intNumberofDAces = intNumberofDAces + 1
					End If

					'Show the pic
					DealersHiddenCard.BringToFront()
					CardDc.Visible = True
					CardDc.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

					'Assign value to the dealer
					intd1CardValue = CInt(strNo)   'Determine card value
					intDCardTally = intDCardTally + intd1CardValue  'Add value to the tally

					'Be a good opponent and let the player see what you have
					DealersHiddenCard.BringToFront()
					DealersHiddenCard.Visible = True

					intDTurnNumber = intDTurnNumber + 1
					If intDCardTally = 21 Then
						intDealerBlackjack = 1
					End If
				End If


				' Ends once the dealer reaches 17 or more, or when CardDe, the last dealer slot,
				' has been filled.
				While intDCardTally <= 16
					'On the 2nd turn get dealer to hit only if he's still got less than 17
					If intDTurnNumber = 2 Then
						strCardNo = HoldCard.clsRandomCard
						While InStr(arrListofDCards, strCardNo) <> 0   'Get a new card if this card is already used
							strCardNo = HoldCard.clsRandomCard
						End While
						arrListofDCards = arrListofDCards & strCardNo & "»"   'Add this card to dealers list

						'Break card header into suit and card no.
						strSuit = strCardNo.Substring(0, 1)
						strCardType = strCardNo.Substring(1, 2)

						'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
						arrNo = Split(strCardNo, "»")
						strNo = arrNo(1)
						If strNo = "AC" Then
							strNo = "11"
							intNumberofDAces = intNumberofDAces + 1
						End If

						If intDCardTally = 21 Then
							intDealerBlackjack = 1
						End If
						'Show the pic
						DealersHiddenCard.BringToFront()
						CardDd.Visible = True
						CardDd.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

						'Assign value to the dealer
						intd1CardValue = CInt(strNo)
						intDCardTally = intDCardTally + intd1CardValue  'Add value to the tally
						intDTurnNumber = intDTurnNumber + 1
					ElseIf intDTurnNumber = 3 Then
						strCardNo = HoldCard.clsRandomCard
						While InStr(arrListofDCards, strCardNo) <> 0   'Get a new card if this card is already used
							strCardNo = HoldCard.clsRandomCard
						End While
						arrListofDCards = arrListofDCards & strCardNo & "»"   'Add this card to dealers list

						'Break card header into suit and card no.
						strSuit = strCardNo.Substring(0, 1)
						strCardType = strCardNo.Substring(1, 2)

						'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
						arrNo = Split(strCardNo, "»")
						strNo = arrNo(1)
						If strNo = "AC" Then
							strNo = "11"
							intNumberofDAces = intNumberofDAces + 1
						End If

						'Show the pic
						DealersHiddenCard.BringToFront()
						CardDe.Visible = True
						CardDe.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

						'Assign value to the dealer
						intd1CardValue = CInt(strNo)   'Determine card value
						intDCardTally = intDCardTally + intd1CardValue  'Add value to the tally
						intDTurnNumber = intDTurnNumber + 1
					Else
						'No more card places for the dealer
						Exit While
					End If
					' After each draw, aces are reduced again until the tally is 21 or less or no
					' ace at 11 remains.
					If (intNumberofDAces >= 1) Then
						While (intDCardTally > 21)
							While (intDCardTally > 21 And intNumberofDAces >= 1)
								intHadDAces = 1
								intDCardTally = intDCardTally - 10
								intNumberofDAces = intNumberofDAces - 1
							End While
							If intNumberofDAces = 0 Then
								Exit While
							End If
						End While
					End If
				End While
			End If
			' Judged on the dealer's final tally, after every draw and ace correction.
			If intDCardTally > 21 Then intDealerBusted = 1
			' Hiding the cover reveals CardDb, the dealer's second card.
			DealersHiddenCard.Enabled = False
			DealersHiddenCard.Visible = False
			StandButton.Enabled = False
			CardDb.Visible = True
			CardDb.Enabled = True
			' Reveals one slot per extra dealer card. intDTurnNumber 3 means two draws, so CardDc
			' and CardDd are shown.
			If intDTurnNumber > 1 Then
				CardDc.Visible = True
				CardDc.Enabled = True
			End If
			If intDTurnNumber > 2 Then
				CardDd.Visible = True
				CardDd.Enabled = True
			End If
			If intDTurnNumber > 3 Then
				CardDe.Visible = True
				CardDe.Enabled = True
			End If
			'Are we close to 21?
			If intP1CardTally >= 21 Then
				If intP1CardTally = 21 Then
					PlayerBlackjack = 1
				End If
				If intP1CardTally > 21 Then
					If intNumberofAces > 0 Then
						For AceIndex = 0 To intNumberofAces - 1
							intP1CardTally = intP1CardTally - 10
							intHadAces = 1
							If intNewBestFound = 0 Then
								If intP1CardTally <= 21 Then
									intNewBestFound = intP1CardTally
								End If
							End If
						Next
					End If
				End If
			End If
			'So we have a new best card tally
			If intNewBestFound > 0 Then
				intP1CardTally = intNewBestFound
			End If
			If intP1CardTally = 21 Then PlayerBlackjack = 1

			InfoLabel.Text &= "intP1Busted: " & intP1Busted & vbCrLf
			InfoLabel.Text &= "intDealerBusted: " & intDealerBusted & vbCrLf
			InfoLabel.Text &= "intP1BJ: " & PlayerBlackjack & vbCrLf
			InfoLabel.Text &= "intDealerBlackjack: " & intDealerBlackjack & vbCrLf
			InfoLabel.Text &= "intPlayerWins: " & intPlayerWins & vbCrLf
			InfoLabel.Text &= "intDealerWins: " & intDealerWins & vbCrLf

			InfoLabel.Text &= "intP1CardTally: " & intP1CardTally & vbCrLf
			InfoLabel.Text &= "intDCardTally: " & intDCardTally & vbCrLf

			If intP1Busted = 1 Then
				InfoLabel.Text &= PlayerP1Name & " busted" & vbCrLf
				intDealerWins = 1
			End If
			If intDealerBusted = 1 Then
				InfoLabel.Text &= "Dealer busted" & vbCrLf
				' A player who busted has lost, whatever the dealer drew.
				If intP1Busted = 0 Then intPlayerWins = 1
			End If
			' With no bust, blackjacks and then the tallies decide the hand.
			If intPlayerWins = 0 And intDealerWins = 0 Then
				If PlayerBlackjack = 1 Then InfoLabel.Text &= PlayerP1Name & " blackjack. " & (PlayerP1Name & " wins.") & vbCrLf
				If PlayerBlackjack = 1 Then intPlayerWins = 1
				If intDealerBlackjack = 1 Then InfoLabel.Text &= "Dealer blackjack. Dealer wins." & vbCrLf
				If ((21 - intDCardTally) < (21 - intP1CardTally)) And intDealerBlackjack <> 1 And PlayerBlackjack <> 1 Then
					InfoLabel.Text &= "Dealer wins. " & vbCrLf
					intDealerWins = 1
				ElseIf ((21 - intDCardTally) >= (21 - intP1CardTally)) And PlayerBlackjack <> 1 And intDealerBlackjack <> 1 Then
					InfoLabel.Text &= "Player wins. " & vbCrLf
					intPlayerWins = 1
				End If
				InfoLabel.Text &= vbCrLf
			End If
			If intPlayerWins = 1 And intDealerWins = 0 Then
				InfoLabel.Text &= PlayerP1Name & " wins. "
				' The bet taken at the deal comes back with as much again.
				PlayerP1Account = PlayerP1Account + intBetAmount * 2
			End If
			If intPlayerWins = 0 And intDealerWins = 1 Then
				InfoLabel.Text &= "Dealer wins. "
			End If

			' The amount saved is the account after this hand's bet was deducted at the deal and any
			' win was paid.
			BankAmount.Text = PlayerP1Account
			intP1BankAmount = PlayerP1Account
			intUpdateAccountFound = 0

			InfoLabel.Text &= intP1BankAmount
			InfoLabel.Text &= PlayerP1Account
			InfoLabel.Text &= BankAmount.Text

			InfoLabel.Text &= "intP1Busted: " & intP1Busted & vbCrLf
			InfoLabel.Text &= "intDealerBusted: " & intDealerBusted & vbCrLf
			InfoLabel.Text &= "intP1BJ: " & PlayerBlackjack & vbCrLf
			InfoLabel.Text &= "intDealerBlackjack: " & intDealerBlackjack & vbCrLf
			InfoLabel.Text &= "intPlayerWins: " & intPlayerWins & vbCrLf
			InfoLabel.Text &= "intDealerWins: " & intDealerWins & vbCrLf

			InfoLabel.Text &= "intP1CardTally: " & intP1CardTally & vbCrLf
			InfoLabel.Text &= "intDCardTally: " & intDCardTally & vbCrLf


			' The whole line is read in and rebuilt with this player's record replaced. Other
			' records are copied through unchanged.
			Try
				'Put the bank amount back to the file, unless it is 0
				sr = System.IO.File.OpenText(SAVEDGAMEFILE)
				stlSavedGame = sr.ReadLine
				stlSavedGame = Replace(stlSavedGame, "BANKDATA:", "")
				arrLines = Split(stlSavedGame, "[")
				x = arrLines.Length - 1
				' Replace removed the header on reading, so the rebuilt line has to start with it
				' again.
				strUpdatedBankAccounts = "BANKDATA:"
				' The reader must be closed before CreateText below reopens the same file for
				' writing. A reader left open would make that call fail.
				sr.Close()
			Catch exp As Exception
				InfoLabel.Text &= exp.Message
			End Try

			Try
				For J = 0 To x - 1
					arrd = Split(arrLines(J), ":")
					' Same exact-name match as on load. Only the matching record gets the new
					' amount.
					If InStr(arrd(0), PlayerP1Name) And arrd(0) = PlayerP1Name Then
						intUpdateAccountFound = 1
						If intUpdateAccountFound = 1 Then
							strUpdatedBankAccounts &= PlayerP1Name & ":" & intP1BankAmount & "["
						End If
					End If
					If intUpdateAccountFound = 0 Then strUpdatedBankAccounts &= arrLines(J) & "["
					' Reset for each record so that only the matching one is replaced.
					intUpdateAccountFound = 0
				Next
			Catch exp As Exception
			End Try
			J = 0
			Try
				' CreateText truncates the file, so the rebuilt line replaces the old contents
				' completely.
				swNewData = System.IO.File.CreateText(SAVEDGAMEFILE)
				swNewData.Write(strUpdatedBankAccounts)
				swNewData.Flush()
				swNewData.Close()
			Catch exp As Exception
				InfoLabel.Text &= "Error Reading Saved Game File"
			End Try
			intUpdateAccountFound = 0
			strUpdatedBankAccounts = ""
			intDealerBlackjack = 0
			intHadAces = 0
			intNumberofDAces = 0
			intNumberofAces = 0
			intNewBestFound = 0
			intP1Busted = 0
			intDealerBusted = 0
			intPlayerWins = 0
			intDealerWins = 0
			NextDealButton.Visible = True
			NextDealButton.Enabled = True
			' 0 blocks HitDealButton, which needs 1, and the hit buttons, which need 2 or more,
			' until NextDealButton deals again.
			intTurnNumber = 0
			intDealerBlackjack = 0
			PlayerBlackjack = 0
			intP1Stop = 0
			BetBox.Enabled = True
			HitButton2.Enabled = False
			HitButton2.Visible = False
			HitButton3.Enabled = False
			HitButton3.Visible = False
			HitButton4.Enabled = False
			HitButton4.Visible = False
			HitButton5.Enabled = False
			HitButton5.Visible = False
			HitButton6.Enabled = False
			HitButton6.Visible = False
			HitButton7.Enabled = False
			HitButton7.Visible = False
			HitButton8.Enabled = False
			HitButton8.Visible = False
		Catch exp As Exception
		End Try

		intP1BankAmount = 0
		stlSavedGame = Nothing
		arrLines = Nothing
		x = 0
		arrd = Nothing
		J = 0
		strCardNo = Nothing
		arrNo = Nothing
		strSuit = Nothing
		strCardType = Nothing
		strNo = Nothing
		HoldCard = Nothing

	End Sub


	''' <summary>
	''' Deals every hand after the first. It clears the card lists, tallies and card images, then
	''' deals two cards each and takes the bet, as DealFirstHand does.
	''' </summary>
	Private Sub NextDealButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextDealButton.Click
		'Next Deal Button
		Dim HoldCard As New PickRandomCard   'create class object

		Dim strSuit As String = ""
		Dim strCardType As String = ""
		Dim strNo As String = ""
		Dim arrNo() As String
		Dim strCardNo As String = ""

		InfoLabel.Text = ""
		Try
			BetBox.Enabled = False
			arrListofP1Cards = ""   'Players list starts off empty
			arrListofDCards = ""   'Dealers list starts off empty

			NextDealButton.Visible = False
			NextDealButton.Enabled = False
			intP1CardTally = 0    'Reset player's cards
			intDCardTally = 0    'Reset dealer's cards
			intDCardTally = 0
			intDTurnNumber = 1
			' Set to 1 and then raised to 2 below, so the check before the dealer's second card
			' passes and that card is counted.
			intTurnNumber = 1    'First Turn will be considered as 1

			CardDa.Visible = False
			CardDb.Visible = False
			CardDc.Visible = False
			CardDd.Visible = False
			CardDe.Visible = False
			CardPa.Visible = False
			CardPb.Visible = False
			CardPc.Visible = False
			CardPd.Visible = False
			CardPe.Visible = False
			CardPf.Visible = False
			CardPg.Visible = False
			CardPh.Visible = False

			HitButton2.Text = "» HIT «"
			HitButton3.Text = "» HIT «"
			HitButton4.Text = "» HIT «"
			HitButton5.Text = "» HIT «"
			HitButton6.Text = "» HIT «"
			HitButton7.Text = "» HIT «"
			HitButton8.Text = "» HIT «"

			DealersHiddenCard.Visible = True
			StandButton.Enabled = True
			HitDealButton.Text = "» HIT «"

			intTurnNumber = intTurnNumber + 1
			'First Card
			strCardNo = HoldCard.clsRandomCard
			While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
				strCardNo = HoldCard.clsRandomCard
			End While
			arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

			'Break card header into suit and card no.
			strSuit = strCardNo.Substring(0, 1)
			strCardType = strCardNo.Substring(1, 2)

			'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
			arrNo = Split(strCardNo, "»")
			strNo = arrNo(1)
			If strNo = "AC" Then
				strNo = "11"
				intNumberofAces = intNumberofAces + 1
			End If

			'Show the pic
			CardPa.Visible = True
			CardPa.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

			'Assign value to the player
			intP1CardValue = CInt(strNo)   'Determine card value
			intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

			'Second Card
			strCardNo = HoldCard.clsRandomCard
			While InStr(arrListofP1Cards, strCardNo) <> 0   'Get a new card if this card is already used
				strCardNo = HoldCard.clsRandomCard
			End While
			arrListofP1Cards = arrListofP1Cards & strCardNo & "»"   'Add this card to players list

			'Break card header into suit and card no.
			strSuit = strCardNo.Substring(0, 1)
			strCardType = strCardNo.Substring(1, 2)

			'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
			arrNo = Split(strCardNo, "»")
			strNo = arrNo(1)
			If strNo = "AC" Then
				strNo = "11"
				intNumberofAces = intNumberofAces + 1
			End If

			'Show the pic
			CardPb.Visible = True
			CardPb.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

			'Assign value to the player
			intP1CardValue = CInt(strNo)   'Determine card value
			intP1CardTally = intP1CardTally + intP1CardValue  'Add value to the tally

			'Take the bet amount from the bank die if lucky enough to split and do it all again
			PlayerP1Account = PlayerP1Account - intBetAmount
			BankAmount.Text = PlayerP1Account

			'Dealers cards
			'First Card
			strCardNo = HoldCard.clsRandomCard
			While InStr(arrListofDCards, strCardNo) <> 0   'Get a new card if this card is already used
				strCardNo = HoldCard.clsRandomCard
			End While
			arrListofDCards = arrListofDCards & strCardNo & "»"   'Add this card to dealers list

			'Break card header into suit and card no.
			strSuit = strCardNo.Substring(0, 1)
			strCardType = strCardNo.Substring(1, 2)

			'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
			arrNo = Split(strCardNo, "»")
			strNo = arrNo(1)
			If strNo = "AC" Then
				strNo = "11"
				intNumberofDAces = intNumberofDAces + 1
			End If

			'Show the pic
			CardDa.Visible = True
			CardDa.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")

			'Assign value to the dealer
			intd1CardValue = CInt(strNo)   'Determine card value
			intDCardTally = intDCardTally + intd1CardValue  'Add value to the tally

			'Second Card
			strCardNo = HoldCard.clsRandomCard
			While InStr(arrListofDCards, strCardNo) <> 0   'Get a new card if this card is already used
				strCardNo = HoldCard.clsRandomCard
			End While
			arrListofDCards = arrListofDCards & strCardNo & "»"   'Add this card to dealers list

			'Break card header into suit and card no.
			strSuit = strCardNo.Substring(0, 1)
			strCardType = strCardNo.Substring(1, 2)

			'Minus the ? from the card no., assign to str no and test if ace, if so give value 11
			arrNo = Split(strCardNo, "»")
			strNo = arrNo(1)
			If strNo = "AC" Then
				strNo = "11"
				intNumberofDAces = intNumberofDAces + 1
			End If
			If intTurnNumber = 2 Then
				'Assign value to the dealer
				intd1CardValue = CInt(strNo)   'Determine card value
				intDCardTally = intDCardTally + intd1CardValue  'Add value to the tally
				'Show the pic
				CardDb.Visible = True
				CardDb.Image = Image.FromFile(getAppDir() & "cards/_" & strSuit & strCardType & ".png")
			End If
			HitButton2.Visible = True
			HitButton2.Enabled = True
			If intP1CardTally = 21 Then
				PlayerBlackjack = 1
				HitButton2.Visible = False
				HitButton2.Enabled = False
			End If
			HitDealButton.Enabled = False
			intDTurnNumber = 1
		Catch exp As Exception
		End Try
		HoldCard = Nothing      'Remove class object from memory

		'Clear the variables
		strSuit = Nothing
		strCardType = Nothing
		strNo = Nothing
		arrNo = Nothing
		strCardNo = Nothing
	End Sub

	Private Sub ExitButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitButton.Click
		Application.Exit()
	End Sub

	''' <summary>
	''' Toggles InfoLabel between the info text and an empty label. This also clears any hand output
	''' collected there.
	''' </summary>
	Private Sub InfoLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoLabel.Click


		If intAboutShown = 0 Then
			intAboutShown = 1
			InfoLabel.Text = "Lorrafen's Blackjack" & vbCrLf & "Copyright © 2006 TorteTor Software" & vbCrLf & "Programming: BeltaLia" & vbCrLf & vbCrLf & "v1.0b3"
		ElseIf intAboutShown = 1 Then
			InfoLabel.Text = ""
			intAboutShown = 0
		End If
	End Sub

	Private Sub BetBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BetBox.SelectedIndexChanged
		' SelectedItem is one of the list strings, such as "10", and is converted to Integer on
		' assignment. The bet changes only through a list selection, never through text typed into
		' the box.
		intBetAmount = BetBox.SelectedItem
		BetBox.Text = intBetAmount.ToString
		HitDealButton.Text = "» Bet " & intBetAmount & " «"
	End Sub

	Public Function getAppDir() As String
		' The base directory ends with a path separator, which the "cards/_" image paths rely on.
		getAppDir = System.AppDomain.CurrentDomain.BaseDirectory
	End Function
End Class
