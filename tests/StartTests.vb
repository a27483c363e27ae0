<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks start-up: the trial dialog counts six free sessions, then the table shows the four seat
''' names and greets the player by name.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTrialDialogThenTableWithNamesAndWelcome()
        OnUi(Sub()
                 Dim T = TheTable()
                 Assert.Contains(" You have 6 more free playing sessions", Captions)
                 Assert.True(T.Visible)
                 Assert.Equal({"Sam", "Robin", "Casey", "Morgan"}, StartView.Take(4))
                 Assert.StartsWith("Sam hello and Welcome to Bid Whist.", StartView(4))
             End Sub)
    End Sub

End Class
