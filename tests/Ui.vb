''' <summary>
''' The tests' hands on the program: every form lives on one thread; the table starts as the
''' program starts it; dialogs are answered; and South is played whenever the game waits for the
''' player.
''' </summary>
Friend Module Ui

    ' The program plays each trick, and each hand, inside the one before it, so the thread that
    ' runs it gets a main thread's room and more.
    Private ReadOnly Jobs As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Threading.Thread = StartWorker()

    Private Function StartWorker() As Threading.Thread
        Dim T As New Threading.Thread(Sub()
                                          Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
                                          For Each Job In Jobs.GetConsumingEnumerable()
                                              Job()
                                          Next
                                      End Sub, 256 * 1024 * 1024)
        T.SetApartmentState(Threading.ApartmentState.STA)
        T.IsBackground = True
        T.Start()
        ' Forms left to the finalizers when the tests' domain unloads fail there under Mono.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() OnUi(Sub()
                                                                         For Each F In Application.OpenForms.Cast(Of Form)().Concat(Seen).ToList()
                                                                             F.Dispose()
                                                                         Next
                                                                     End Sub)
        Return T
    End Function

    ''' <summary>Runs Body on the forms' thread and throws again what it throws.</summary>
    Public Sub OnUi(ByVal Body As Action)
        Dim Failure As Exception = Nothing
        Dim Done As New Threading.ManualResetEventSlim()
        Jobs.Add(Sub()
                     Try
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         Done.Set()
                     End Try
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ' The captions of the dialogs shown so far, in order.
    Public ReadOnly Captions As New List(Of String)
    Private ReadOnly Seen As New HashSet(Of Form)
    Private ReadOnly Handlers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents Watch As Timer

    ''' <summary>The next dialog that Match accepts gets Reply instead of the usual answer.</summary>
    Public Sub WhenShown(ByVal Match As Func(Of Form, Boolean), ByVal Reply As Action(Of Form))
        Handlers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Match, Reply))
    End Sub

    ''' <summary>The next dialog with this caption gets the button whose text is Answer.</summary>
    Public Sub WhenShown(ByVal Caption As String, ByVal Answer As String)
        WhenShown(Function(F) F.Text = Caption, Sub(F) Press(F, Answer))
    End Sub

    Public Sub Press(ByVal F As Form, ByVal Answer As String)
        For Each B In Controls(F).OfType(Of Button)()
            If B.Text.Replace("&", "") = Answer Then B.PerformClick() : Return
        Next
        Throw New InvalidOperationException("no button " & Answer & " on " & F.Text)
    End Sub

    Public Function Controls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(C) {C}.Concat(Controls(C)))
    End Function

    ' The four names and the status area as the table first showed them.
    Public StartView As String()

    ''' <summary>The table as the program starts it: Table_Load shows the trial dialog, and
    ''' "Free Play Session" is clicked.</summary>
    Public Function TheTable() As Table
        Dim T = Bid_Whist.My.MyProject.Forms.Table
        If Watch Is Nothing Then
            Watch = New Timer With {.Interval = 20}
            Watch.Start()
        End If
        If Not T.Visible Then
            WhenShown(Function(F) TypeOf F Is FrmRegister, Sub(F) DirectCast(F, FrmRegister).BtnPlayFree.PerformClick())
            T.Show()
            StartView = {T.LblPlayer.Text, T.LblWest.Text, T.LblNorth.Text, T.LblEast.Text, T.StatusArea.Text}
        End If
        Return T
    End Function

    ''' <summary>Calls one of Table's own routines.</summary>
    Public Function Run(ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Dim Routine = GetType(Table).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        Try
            Return Routine.Invoke(TheTable(), Args)
        Catch ex As Reflection.TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    ''' <summary>Clicks a card's picture, through the handler MakingCards wires to it.</summary>
    Public Sub ClickCard(ByVal Index As Integer)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(CDs(Index), {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    ''' <summary>Puts the cards in Who's hand, or the kitty.</summary>
    Public Sub Give(ByVal Who As WH, ByVal ParamArray Indexes() As Integer)
        For Each i In Indexes
            Cards(i).Position = Who
        Next
    End Sub

    Public Function Held(ByVal Who As WH) As Integer
        Return Enumerable.Range(1, 54).Count(Function(i) Cards(i).Position = Who)
    End Function

    ''' <summary>A table with no game on, as before the first New Game.</summary>
    Public Sub NoGame()
        TheTable()
        Playing = False
        StopWhen = Nothing
        GameStarted = False
        SwapNum = 0
        BidWinner = 0
        Run("ClearForNextRound")
    End Sub

    ' While Playing is set, South answers whenever the game waits: passes in the bidding, discards
    ' the first six cards it may, plays the first card it may, and clicks "Carry On". When StopWhen holds, the game is left by a GameStopped.
    Public Playing As Boolean
    Public StopWhen As Func(Of Boolean)
    Private Busy As Boolean

    Public Class GameStopped
        Inherits Exception
    End Class

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        ' The newest dialog first, one a tick: a dialog may open another while it loads.
        For Each F In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If TypeOf F Is Table OrElse Seen.Contains(F) OrElse Not F.Visible Then Continue For
            Dim Handler = Handlers.FirstOrDefault(Function(H) H.Key(F))
            Dim Buttons = Controls(F).OfType(Of Button)().Select(Function(B) B.Text.Replace("&", "")).ToList()
            If Handler.Key Is Nothing AndAlso Not Buttons.Contains("OK") AndAlso Not Buttons.Contains("No") Then Continue For
            Seen.Add(F)
            Captions.Add(F.Text)
            If Handler.Key IsNot Nothing Then
                Handlers.Remove(Handler)
                Handover()
                Handler.Value.Invoke(F)
            Else
                Press(F, If(Buttons.Contains("No"), "No", "OK"))
            End If
            Exit For
        Next
        If StopWhen IsNot Nothing AndAlso StopWhen() Then
            StopWhen = Nothing
            Playing = False
            ' Mono never ticks a timer again whose Tick threw.
            Handover()
            Throw New GameStopped()
        End If
        If Playing AndAlso Not Busy AndAlso Application.OpenForms.Cast(Of Form)().All(Function(F) TypeOf F Is Table OrElse Not F.Visible) Then PlaySouth()
    End Sub

    ''' <summary>Checks one of the bid box's choices.</summary>
    Public Sub Choose(ByVal Name As String)
        CType(GetType(Table).GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(TheTable()), RadioButton).Checked = True
    End Sub

    Private Sub PlaySouth()
        Dim T = TheTable()
        If T.BtnNextHand.Visible Then
            Act(AddressOf T.BtnNextHand.PerformClick, False)
        ElseIf T.GroupBoxBid.Visible AndAlso Not CarryOn Then
            Act(Sub()
                    T.BtnReset.PerformClick()
                    Choose("RBPass")
                    T.BtnGo.PerformClick()
                End Sub, True)
        ElseIf Swapping AndAlso T.ButtonContinue.Visible Then
            Act(Sub()
                    For Each i In Enumerable.Range(1, 54).OrderByDescending(Function(c) If(Trumps = Suits.NoSuit, c, 0)).ToList()
                        If SwapNum < 6 AndAlso Cards(i).Position = WH.Phand AndAlso Not Cards(i).NotWanted Then ClickCard(i)
                    Next
                    T.ButtonContinue.PerformClick()
                End Sub, True)
        ElseIf PlayersTurn AndAlso Not PlayerHasPlayed Then
            Act(Sub()
                    Dim Hand = Enumerable.Range(1, 54).Where(Function(c) Cards(c).Position = WH.Phand).ToList()
                    Dim Follow = Hand.Where(Function(c) WhoStarts <> WH.Phand AndAlso Cards(c).btSuit = StartSuit).ToList()
                    ClickCard(If(Follow.Any(), Follow(0), Hand(0)))
                End Sub, True)
        End If
    End Sub

    ' A timer does not tick again while its Tick runs, and a move may run the rest of the game, so
    ' a new timer takes over first. Hold keeps South from moving again until the move returns.
    Private Sub Handover()
        Watch.Stop()
        Watch = New Timer With {.Interval = 20}
        Watch.Start()
    End Sub

    Private Sub Act(ByVal Move As Action, ByVal Hold As Boolean)
        Handover()
        Busy = Hold
        Try
            Move()
        Finally
            Busy = False
        End Try
    End Sub

End Module
