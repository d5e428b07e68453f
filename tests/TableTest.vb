<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the blackjack table as the program does, in a temporary working directory, where the
''' table keeps savedgames.bj.
''' </summary>
Public MustInherit Class TableTest
	Implements IDisposable

	Private ReadOnly strStartDir As String = Environment.CurrentDirectory
	Protected ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
	Protected Table As BlackjackForm

	''' <summary>
	''' The program loads its card pictures from getAppDir() &amp; "cards/_...", and the base directory
	''' of a program started with mono ends with "/". The test runner's domain under Mono has none,
	''' so it is added here.
	''' </summary>
	Shared Sub New()
		Dim strBase As String = AppDomain.CurrentDomain.BaseDirectory
		If Not strBase.EndsWith("/") Then
			GetType(AppDomain).GetProperty("SetupInformationNoCopy", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(AppDomain.CurrentDomain).ApplicationBase = strBase & "/"
		End If
	End Sub

	Protected Sub New()
		Directory.CreateDirectory(WorkDir)
		Environment.CurrentDirectory = WorkDir
	End Sub

	Protected Sub Open(Optional ByVal form As BlackjackForm = Nothing)
		Table = If(form, New BlackjackForm)
		Table.Show()
		Application.DoEvents()
	End Sub

	Protected Function Ctl(ByVal name As String) As Control
		Return Table.Controls(name)
	End Function

	''' <summary>
	''' Clicks a control. A label has no PerformClick, so its Click event is raised through OnClick.
	''' Any message box that the click opens is closed, and its caption and message are returned.
	''' </summary>
	Protected Function Click(ByVal name As String) As String
		Dim strShown As String = Nothing
		Dim closer As New Timer With {.Interval = 50}
		AddHandler closer.Tick, Sub()
									For Each box As Form In Application.OpenForms
										If box IsNot Table Then
											' The box keeps its message in a private field of its own.
											strShown = box.Text
											For Each fld In box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
												If fld.FieldType Is GetType(String) Then strShown &= "|" & fld.GetValue(box)
											Next
											closer.Stop()
											box.Close()
											Exit For
										End If
									Next
								End Sub
		closer.Start()
		If TypeOf Ctl(name) Is Button Then
			CType(Ctl(name), Button).PerformClick()
		Else
			GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctl(name), {EventArgs.Empty})
		End If
		closer.Dispose()
		Application.DoEvents()
		Return strShown
	End Function

	Protected Function Go(ByVal name As String) As String
		Ctl("NameEntry").Text = name
		Return Click("GoButton")
	End Function

	''' <summary>Loads a player, chooses a bet of 20 from the list and deals the first hand.</summary>
	Protected Sub Deal(Optional ByVal name As String = "ann")
		Go(name)
		CType(Ctl("BetBox"), ComboBox).SelectedItem = "20"
		Click("HitDealButton")
	End Sub

	Protected Function SavedGame() As String
		Return File.ReadAllText(Path.Combine(WorkDir, "savedgames.bj"))
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		Table.Close()
		Table.Dispose()
		Environment.CurrentDirectory = strStartDir
		Directory.Delete(WorkDir, True)
	End Sub
End Class
