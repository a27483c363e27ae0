''' <summary>
''' The tests' hands on the program: every form lives on one thread; the table starts as the
''' program starts it; dialogs are answered; and South is played whenever the game waits for the
''' player.
''' </summary>
Friend Module Ui

    Private ReadOnly Jobs As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Threading.Thread = StartWorker()

    Private Function StartWorker() As Threading.Thread
        Dim T As New Threading.Thread(Sub()
                                          For Each Job In Jobs.GetConsumingEnumerable()
                                              Job()
                                          Next
                                      End Sub)
        T.SetApartmentState(Threading.ApartmentState.STA)
        T.IsBackground = True
        T.Start()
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

    ''' <summary>Waits, with the window answering, until Done holds.</summary>
    Public Sub WaitFor(ByVal Done As Func(Of Boolean))
        Dim Clock = Stopwatch.StartNew()
        Do Until Done()
            If Clock.Elapsed.TotalSeconds > 120 Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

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

    Public Function Held(ByVal Who As WH) As Integer
        Return Enumerable.Range(1, 54).Count(Function(i) Cards(i).Position = Who)
    End Function

    ''' <summary>A table with no game on, as before the first New Game.</summary>
    Public Sub NoGame()
        TheTable()
        Playing = False
        GameStarted = False
        BidWinner = 0
        Run("ClearForNextRound")
    End Sub

    ' While Playing is set, South answers whenever the game waits: bids with the BidChoice
    ' buttons (passes when there are none), discards the first six cards it may, plays the first
    ' card it may, and clicks "Carry On". When StopWhen holds, the game is left by a GameStopped.
    Public Playing As Boolean
    Public BidChoice As String()
    Public StopWhen As Func(Of Boolean)
    Private Busy As Boolean

    Public Class GameStopped
        Inherits Exception
    End Class

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each F In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf F Is Table OrElse Seen.Contains(F) OrElse Not F.Visible Then Continue For
            Seen.Add(F)
            Captions.Add(F.Text)
            Dim Handler = Handlers.FirstOrDefault(Function(H) H.Key(F))
            If Handler.Key IsNot Nothing Then
                Handlers.Remove(Handler)
                Handler.Value.Invoke(F)
            ElseIf Controls(F).OfType(Of Button)().Any(Function(B) B.Text.Replace("&", "") = "No") Then
                Press(F, "No")
            ElseIf Controls(F).OfType(Of Button)().Any(Function(B) B.Text.Replace("&", "") = "OK") Then
                Press(F, "OK")
            End If
        Next
        If StopWhen IsNot Nothing AndAlso StopWhen() Then
            StopWhen = Nothing
            Playing = False
            Throw New GameStopped()
        End If
        If Playing AndAlso Not Busy AndAlso Application.OpenForms.Count = 1 Then PlaySouth()
    End Sub

    Private Sub PlaySouth()
        Dim T = TheTable()
        If T.BtnNextHand.Visible Then
            T.BtnNextHand.PerformClick()
            Return
        End If
        Busy = True
        Try
            If T.GroupBoxBid.Visible AndAlso Not CarryOn Then
                For Each Name In If(BidChoice, {"RBPass"})
                    CType(GetType(Table).GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(T), RadioButton).Checked = True
                Next
                T.Button1.PerformClick()
            ElseIf Swapping AndAlso T.ButtonContinue.Visible Then
                For Each i In Enumerable.Range(1, 54).OrderByDescending(Function(c) If(Trumps = Suits.NoSuit, c, 0)).ToList()
                    If SwapNum < 6 AndAlso Cards(i).Position = WH.Phand AndAlso Not Cards(i).NotWanted Then ClickCard(i)
                Next
                T.ButtonContinue.PerformClick()
            ElseIf PlayersTurn AndAlso Not PlayerHasPlayed Then
                Dim Hand = Enumerable.Range(1, 54).Where(Function(c) Cards(c).Position = WH.Phand).ToList()
                Dim Follow = Hand.Where(Function(c) WhoStarts <> WH.Phand AndAlso Cards(c).btSuit = StartSuit).ToList()
                ClickCard(If(Follow.Any(), Follow(0), Hand(0)))
            End If
        Finally
            Busy = False
        End Try
    End Sub

End Module
