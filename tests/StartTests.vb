<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub StartShowsTrialDialogThenTableWithNamesAndWelcome()
        OnUi(Sub()
                 Dim T = TheTable()
                 Assert.Contains(" You have 6 more free playing sessions", Captions)
                 Assert.True(T.Visible)
                 Assert.Equal({"Sam", "Robin", "Casey", "Morgan"}, {T.LblPlayer.Text, T.LblWest.Text, T.LblNorth.Text, T.LblEast.Text})
                 Assert.Contains("Sam hello and Welcome to Bid Whist.", T.StatusArea.Text)
             End Sub)
    End Sub

End Class
