''' <summary>
''' The table's jobs before a hand: the window, loading a player, the name entry, the bet and the
''' info label.
''' </summary>
Public Class TableTests
	Inherits TableTest

	''' <summary>
	''' Each test gets its own instance, so every test starts on a freshly opened table in its own
	''' empty working directory.
	''' </summary>
	Public Sub New()
		Open()
	End Sub

	<Fact>
	Public Sub WindowOpensWithNameEntry()
		Assert.Equal("Lorrafen's Blackjack", Table.Text)
		Assert.True(Ctl("NameEntry").Visible And Ctl("GoButton").Visible And Ctl("CancelButton").Visible)
		' Dealing stays disabled until a player has been loaded.
		Assert.False(Ctl("HitDealButton").Enabled)
	End Sub

	<Fact>
	Public Sub GoCreatesNewPlayerWith500()
		' Go returns the caption and text of the message box it closed, so the greeting is looked
		' for in that string.
		Assert.Contains("Welcome ann", Go("ann"))
		Assert.Equal("BANKDATA:ann:500[", SavedGame())
		Assert.Equal("500", Ctl("BankAmount").Text)
		Assert.True(Ctl("HitDealButton").Enabled)
	End Sub

	<Fact>
	Public Sub GoLoadsOnlyAnExactStoredName()
		File.WriteAllText("savedgames.bj", "BANKDATA:ann:500[bob:320[")
		Assert.Contains("Hello bob", Go("bob"))
		Assert.Equal("320", Ctl("BankAmount").Text)
		Assert.Equal("BANKDATA:ann:500[bob:320[", SavedGame())

		' The name tag brings the name entry back for loading another player.
		Click("NametagP1")
		' "an" is only a prefix of the stored "ann", so it is loaded as a new player with 500 and
		' appended after the stored entries.
		Assert.Contains("Welcome an", Go("an"))
		Assert.Equal("500", Ctl("BankAmount").Text)
		Assert.Equal("BANKDATA:ann:500[bob:320[an:500[", SavedGame())
	End Sub

	<Fact>
	Public Sub GoWithEmptyNameAsksForName()
		' Null means no message box opened, and no save file is written for an empty name.
		Assert.Null(Go(""))
		Assert.False(File.Exists("savedgames.bj"))
		Assert.Equal("Click here to enter a Player Name", Ctl("NametagP1").Text)
	End Sub

	<Fact>
	Public Sub NameTagShowsEntryAndCancelHidesIt()
		Go("ann")
		Click("NametagP1")
		Assert.True(Ctl("NameEntry").Visible And Ctl("GoButton").Visible And Ctl("CancelButton").Visible)
		Click("CancelButton")
		Assert.False(Ctl("NameEntry").Visible Or Ctl("GoButton").Visible Or Ctl("CancelButton").Visible)
	End Sub

	<Fact>
	Public Sub ChosenBetGoesOnDealButton()
		Go("ann")
		CType(Ctl("BetBox"), ComboBox).SelectedItem = "30"
		Assert.Equal("» Bet 30 «", Ctl("HitDealButton").Text)
	End Sub

	<Fact>
	Public Sub InfoLabelTogglesAboutText()
		Click("InfoLabel")
		Assert.StartsWith("Lorrafen's Blackjack", Ctl("InfoLabel").Text)
		' A second click clears the about text again.
		Click("InfoLabel")
		Assert.Equal("", Ctl("InfoLabel").Text)
	End Sub
End Class
