Imports System.Reflection
Imports System.Threading

' Drives Form1 through its controls as a user does. A modal window (a message box, Form2) blocks
' the click that opens it, so a timer on the test's own thread keeps each one in Dialogs and
' closes it: Form2 with its OK button, when that is left undone, with Close.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test starts with a fresh
    ''' Form1 at its opening balance and selections.
    ''' </summary>
    Private ReadOnly Main As New Form1
    ''' <summary>
    ''' Every modal form the timer has met, in the order first seen, so tests can count refusal
    ''' message boxes or inspect Form2 after it has closed.
    ''' </summary>
    Private ReadOnly Dialogs As New List(Of Form)
    ''' <summary>
    ''' A Windows Forms timer ticks only while this thread pumps messages, which happens inside a
    ''' modal loop, RunUntil or DoEvents.
    ''' </summary>
    Private WithEvents DialogCloser As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}

    Public Sub New()
        ' Showing the form and pumping once lets its load handling fill the combo boxes and labels
        ' before any assertion reads them.
        Main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer goes first so it cannot tick against a disposed form; Main may already be
        ' disposed after the closing test.
        DialogCloser.Dispose()
        If Not Main.IsDisposed Then Main.Dispose()
    End Sub

    Private Sub DialogCloser_Tick(sender As Object, e As EventArgs) Handles DialogCloser.Tick
        ' The open forms are copied to a list because closing a form changes Application.OpenForms
        ' during the loop.
        For Each Opened As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Opened Is Main OrElse Not Opened.Modal Then Continue For
            Dim Seen As Boolean = Dialogs.Contains(Opened)
            If Not Seen Then Dialogs.Add(Opened)
            ' Only the first sight of a Form2 clicks OK; if it is still open on a later tick, it
            ' is closed like any message box.
            If TypeOf Opened Is Form2 AndAlso Not Seen Then
                DirectCast(Opened, Form2).Button1.PerformClick()
            Else
                Opened.Close()
            End If
        Next
    End Sub

    Private Sub RunUntil(done As Func(Of Boolean))
        ' Pumps messages every 10 ms until the condition holds, failing the test after 20 seconds
        ' so a stuck spin cannot hang the run.
        Dim Limit As DateTime = DateTime.Now.AddSeconds(20)
        Do Until done()
            Assert.True(DateTime.Now < Limit, "timed out")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Private Function Wheel() As String()
        ' Reads the private wheel array by reflection, since the test checks results against it.
        Return DirectCast(GetType(Form1).GetField("RouletteWheel", Hidden).GetValue(Main), String())
    End Function

    Private Sub ChooseBet(prefix As String)
        ' First throws if no bet starts with the prefix; for example, "Corner - 01" selects
        ' "Corner - 01,02,04,05".
        Main.ComboBox2.SelectedItem = Main.ComboBox2.Items.Cast(Of String)().First(Function(Bet) Bet.StartsWith(prefix))
    End Sub

    <Fact>
    Public Sub OpensWithStakesBetsAndStartTexts()
        Assert.Equal(17, Main.ComboBox1.Items.Count)
        Assert.Equal(152, Main.ComboBox2.Items.Count)
        Assert.Equal("Bet: Red - $1.00", Main.Label1.Text)
        Assert.Equal("Balance: $1000.00", Main.Label2.Text)
        Assert.Equal("Stake: $1.00", Main.Label3.Text)
        Assert.Equal("00", Main.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ChoosingStakeAndBetUpdatesLabels()
        Main.ComboBox1.SelectedItem = "$25"
        Assert.Equal("Stake: $25.00", Main.Label3.Text)
        Assert.Equal("Bet: Red - $25.00", Main.Label1.Text)
        ChooseBet("Corner - 01")
        Assert.Equal("Bet: Corner - 01,02,04,05 - $25.00", Main.Label1.Text)
    End Sub

    <Fact>
    Public Sub SpinOnRedEndsOnWheelNumberAndSettlesBalance()
        ' The stake leaves the balance as soon as the spin starts, 1000 - 1 = 999, and the button
        ' stays disabled until the spin ends.
        Main.Button1.PerformClick()
        Assert.False(Main.Button1.Enabled)
        Assert.Equal("Balance: $999.00", Main.Label2.Text)
        RunUntil(Function() Main.Button1.Enabled)

        Dim Result As String = Main.TextBox1.Text
        Assert.Contains(Result, Wheel())
        ' A red result wins the even-money bet: the $1 stake returns with a 1-to-1 payout, so 999
        ' + 2 = 1001.
        Dim Won As Boolean = Main.Label4.Text = "Last Number: " & Result & " - RED"
        Assert.Equal(If(Won, "Balance: $1001.00", "Balance: $999.00"), Main.Label2.Text)
        Assert.Equal(If(Won, "Roulette WIN", "Roulette"), Dialogs.Single().Text)
        Assert.True(Main.ComboBox1.Enabled AndAlso Main.ComboBox2.Enabled)
    End Sub

    <Fact>
    Public Sub SpinIsRefusedForTooHighStakeAndForNoBet()
        Dim Balance As FieldInfo = GetType(Form1).GetField("Balance", Hidden)
        ' A balance of 50 is below the $100 stake, so the spin must be refused and the balance
        ' left unchanged.
        Balance.SetValue(Main, 50D)
        Main.ComboBox1.SelectedItem = "$100"
        Main.Button1.PerformClick()
        Assert.Equal(50D, Balance.GetValue(Main))

        Main.ComboBox1.SelectedItem = "$1"
        ' Text typed into the bet box leaves no bet selected.
        Main.ComboBox2.SelectedIndex = -1
        Main.ComboBox2.Text = "nothing"
        Main.Button1.PerformClick()
        Assert.Equal(50D, Balance.GetValue(Main))

        ' One message box for each refusal; TextBox1 still shows "00", so no spin began.
        Assert.Equal(2, Dialogs.Count)
        Assert.True(Main.Button1.Enabled)
        Assert.Equal("00", Main.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub InformationOpensForm2ModallyAndOkClosesIt()
        ' The click blocks until the timer presses OK, and Dialogs still holds the Form2 after it
        ' has closed.
        Main.InformationToolStripMenuItem.PerformClick()
        Dim Information As Form2 = DirectCast(Dialogs.Single(), Form2)
        Assert.Equal("Information", Information.Text)
        Assert.Contains("Six-Line: 5", Information.Label1.Text)
        Assert.Equal(DialogResult.OK, Information.DialogResult)
        Assert.False(Information.Visible)
        Assert.True(Main.Visible AndAlso Main.Enabled)
    End Sub

    <Fact>
    Public Sub BetRulesPayEachKindOfBet()
        ' bet, a winning result, a losing result, the payout
        Dim Cases As Object(,) = {
            {"Red", "01", "02", 1}, {"Black", "02", "01", 1}, {"Green", "0", "01", 35},
            {"00", "00", "0", 35}, {"17", "17", "18", 35}, {"Odd", "03", "02", 1},
            {"Even", "02", "0", 1}, {"Low", "18", "19", 1}, {"High", "19", "18", 1},
            {"Dozen 2", "13", "25", 2}, {"Column 2", "35", "36", 2}, {"Split - 01,02", "02", "03", 17},
            {"Street - 34", "34", "33", 11}, {"Six-Line - 01", "01", "07", 5}, {"Corner - 01", "05", "03", 8}}
        Dim IsWinningBet As MethodInfo = GetType(Form1).GetMethod("IsWinningBet", Hidden)
        Dim GetPayout As MethodInfo = GetType(Form1).GetMethod("GetPayout", Hidden)

        For Row As Integer = 0 To Cases.GetUpperBound(0)
            ChooseBet(Cases(Row, 0))
            ' IsWinningBet takes a result string and GetPayout reads the selected bet, so each row
            ' selects its bet first.
            Assert.True(IsWinningBet.Invoke(Main, {Cases(Row, 1)}), Cases(Row, 0) & " should win")
            Assert.False(IsWinningBet.Invoke(Main, {Cases(Row, 2)}), Cases(Row, 0) & " should lose")
            Assert.Equal(CDec(Cases(Row, 3)), GetPayout.Invoke(Main, Nothing))
        Next

        ' The wheel has 38 distinct pockets, including both 0 and 00.
        Assert.Equal(38, Wheel().Distinct().Count())
        Assert.Contains("0", Wheel())
        Assert.Contains("00", Wheel())
    End Sub

    <Fact>
    Public Sub ClosingShrinksTheWindowAndClosesIt()
        Dim StartTop As Integer = Main.Top
        Main.Close()
        ' Pumping once lets closing finish; the window ends lower on screen (a larger Top) and
        ' hidden.
        Application.DoEvents()
        Assert.True(Main.Top > StartTop)
        Assert.False(Main.Visible)
    End Sub

End Class
