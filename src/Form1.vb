''' <summary>
''' An American roulette game on one form, where the player picks a stake and a bet, presses SPIN,
''' and a timer animates the wheel to a randomly chosen pocket. Bets are plain strings built in
''' LoadAllBets, and the same text is later parsed by IsWinningBet and GetPayout, so the label
''' formats and those prefix checks must stay in step. Balance, CurrentStake and CurrentBet are
''' shared by all of these: the stake is taken when the spin starts and paid back with winnings in
''' FinishSpin. The stake, bet and spin controls are disabled from spin start until FinishSpin, so
''' the bet and stake cannot change during a spin.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Created in code rather than on the designer; its Tick handler is attached in Form1_Load, so
    ''' spinning only animates after Load has run.
    ''' </summary>
    Dim SpinTimer As New Timer
    ''' <summary>
    ''' One shared generator chooses the landing pocket, the number of full turns and the spin
    ''' duration.
    ''' </summary>
    Dim Rnd As New Random

    ''' <summary>
    ''' Starting bankroll; the stake is subtracted when a spin starts, not when the spin is settled.
    ''' </summary>
    Dim Balance As Decimal = 1000
    ''' <summary>
    ''' Refreshed from ComboBox1 on selection and again at spin start; FinishSpin uses it to work
    ''' out the return.
    ''' </summary>
    Dim CurrentStake As Decimal = 1
    ''' <summary>
    ''' Holds the exact text of the selected ComboBox2 item; IsWinningBet and GetPayout match on
    ''' this text, so it must keep the format LoadAllBets produces.
    ''' </summary>
    Dim CurrentBet As String = ""

    'American wheel clockwise from 00
    Dim RouletteWheel As String() = {"00", "27", "10", "25", "29", "12", "08", "19", _
                                     "31", "18", "06", "21", "33", "16", "04", "23", _
                                     "35", "14", "02", "0", "28", "09", "26", "30", "11", _
                                     "07", "20", "32", "17", "05", "22", "34", "15", _
                                     "03", "24", "36", "13", "01"}

    ''' <summary>
    ''' Index into RouletteWheel of the pocket currently shown; it persists between spins, so each
    ''' spin starts from where the last one stopped.
    ''' </summary>
    Dim WheelPosition As Integer = 0
    ''' <summary>
    ''' Landing index chosen at spin start; TotalSteps is built so that counting forward from
    ''' WheelPosition ends exactly on this index.
    ''' </summary>
    Dim FinalWheelPosition As Integer = 0
    Dim TotalSteps As Integer = 0
    ''' <summary>
    ''' Steps already animated in the current spin; reset at spin start and only increases while
    ''' spinning.
    ''' </summary>
    Dim CurrentStep As Integer = 0
    ''' <summary>
    ''' Length of the current spin in milliseconds, used as the denominator of progress in the tick
    ''' handler.
    ''' </summary>
    Dim SpinMilliseconds As Integer = 0
    Dim SpinStartTime As DateTime
    ''' <summary>
    ''' Every pocket passed during the current spin, joined with arrows; cleared at spin start.
    ''' </summary>
    Dim SpinSequence As String = ""

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("$1")
        ComboBox1.Items.Add("$2")
        ComboBox1.Items.Add("$3")
        ComboBox1.Items.Add("$4")
        ComboBox1.Items.Add("$5")
        ComboBox1.Items.Add("$6")
        ComboBox1.Items.Add("$7")
        ComboBox1.Items.Add("$8")
        ComboBox1.Items.Add("$9")
        ComboBox1.Items.Add("$10")
        ComboBox1.Items.Add("$15")
        ComboBox1.Items.Add("$20")
        ComboBox1.Items.Add("$25")
        ComboBox1.Items.Add("$30")
        ComboBox1.Items.Add("$40")
        ComboBox1.Items.Add("$50")
        ComboBox1.Items.Add("$100")

        ' This fires ComboBox1's change handler before ComboBox2 has any items; UpdateBetLabel's
        ' Nothing check makes that call do nothing, and the bet is set when ComboBox2 gets index 0
        ' below.
        ComboBox1.SelectedIndex = 0
        LoadAllBets()

        If ComboBox2.Items.Count > 0 Then
            ComboBox2.SelectedIndex = 0
        End If

        ' The 50 ms tick only sets how often the display refreshes; the wheel's pace comes from
        ' elapsed clock time in SpinTimer_Tick.
        SpinTimer.Interval = 50
        AddHandler SpinTimer.Tick, AddressOf SpinTimer_Tick

        ' The wheel starts at index 0, so the first display shows 00 in green.
        TextBox1.Text = "00"
        TextBox1.ReadOnly = True
        TextBox1.TextAlign = HorizontalAlignment.Center
        TextBox1.TabStop = False
        TextBox1.Font = New Font("Arial", 28, FontStyle.Bold)
        SetNumberColour("00")

        ' These texts restate the defaults (first stake, Red as first bet, balance 1000), so they
        ' must change along with those defaults.
        Label1.Text = "Bet: Red - $1.00"
        Label2.Text = "Balance: $1000.00"
        Label3.Text = "Stake: $1.00"
        Label4.Text = "Last Number: --"
        Label4.TextAlign = ContentAlignment.MiddleCenter
        Label4.BackColor = Color.White
        Label4.ForeColor = Color.Black
        Label4.BorderStyle = BorderStyle.FixedSingle
        Label4.Font = New Font("Arial", 11, FontStyle.Bold)
        Label5.Text = "Sequence: "
        Button1.Text = "SPIN"

    End Sub

    ''' <summary>
    ''' Item order matters, because Load selects index 0, which is Red.
    ''' </summary>
    Private Sub LoadAllBets()

        'All bets available from the American roulette table

        ComboBox2.Items.Clear()

        'Outside bets
        ComboBox2.Items.Add("Red")
        ComboBox2.Items.Add("Black")
        ComboBox2.Items.Add("Green")
        ComboBox2.Items.Add("00")

        For i As Integer = 1 To 36
            ' Zero-padded "01" to "36" so these items are exactly two characters long, which is
            ' how IsWinningBet and GetPayout recognise single-number bets, and so they compare
            ' equal to the wheel strings.
            ComboBox2.Items.Add(i.ToString("00"))
        Next

        ComboBox2.Items.Add("Odd - 01,03,05...35")
        ComboBox2.Items.Add("Even - 02,04,06...36")
        ComboBox2.Items.Add("Low - 01 to 18")
        ComboBox2.Items.Add("High - 19 to 36")

        ' The dozen labels list their numbers, but IsWinningBet tests dozens by numeric range, not
        ' by this list.
        ComboBox2.Items.Add("Dozen 1 - " & MakeRange(1, 12))
        ComboBox2.Items.Add("Dozen 2 - " & MakeRange(13, 24))
        ComboBox2.Items.Add("Dozen 3 - " & MakeRange(25, 36))

        ' Column membership is likewise tested arithmetically, by remainder mod 3, not by the
        ' listed numbers.
        ComboBox2.Items.Add("Column 1 - 01,04,07,10,13,16,19,22,25,28,31,34")
        ComboBox2.Items.Add("Column 2 - 02,05,08,11,14,17,20,23,26,29,32,35")
        ComboBox2.Items.Add("Column 3 - 03,06,09,12,15,18,21,24,27,30,33,36")

        'Composite bets
        AddSplits()
        AddStreets()
        AddSixLines()
        AddCorners()

    End Sub

    ''' <summary>
    ''' Returns comma-separated two-digit numbers, e.g. MakeRange(1, 3) gives "01,02,03"; if first
    ''' is greater than last the loop does not run and the result is empty.
    ''' </summary>
    Private Function MakeRange(first As Integer, last As Integer) As String

        Dim Result As String = ""

        For i As Integer = first To last
            If Result <> "" Then
                Result &= ","
            End If
            Result &= i.ToString("00")
        Next

        Return Result

    End Function

    Private Sub AddSplits()

        ' Adds the two side-by-side splits in each row of three: for i = 0, Start = 1 gives 01,02
        ' and 02,03; twelve rows give 24 entries.
        For i As Integer = 0 To 11
            Dim Start As Integer = 1 + (i * 3)

            ComboBox2.Items.Add("Split - " & Start.ToString("00") & "," & (Start + 1).ToString("00"))
            ComboBox2.Items.Add("Split - " & (Start + 1).ToString("00") & "," & (Start + 2).ToString("00"))
        Next

        ' Vertical splits pair each number with the one three above it; i stops at 33 so the last
        ' pair is 33,36, giving 33 entries.
        For i As Integer = 1 To 33
            ComboBox2.Items.Add("Split - " & i.ToString("00") & "," & (i + 3).ToString("00"))
        Next

    End Sub

    Private Sub AddStreets()

        ' a takes 1, 4, ..., 34, one street per row, twelve in all, the last being 34,35,36.
        For a As Integer = 1 To 34 Step 3
            ComboBox2.Items.Add("Street - " & _
                                a.ToString("00") & "," & _
                                (a + 1).ToString("00") & "," & _
                                (a + 2).ToString("00"))
        Next

    End Sub

    Private Sub AddSixLines()

        ' Each six-line covers two adjacent rows; a stops at 31 so the last is 31 to 36, eleven
        ' entries in all.
        For a As Integer = 1 To 31 Step 3
            ComboBox2.Items.Add("Six-Line - " & _
                                a.ToString("00") & "," & _
                                (a + 1).ToString("00") & "," & _
                                (a + 2).ToString("00") & "," & _
                                (a + 3).ToString("00") & "," & _
                                (a + 4).ToString("00") & "," & _
                                (a + 5).ToString("00"))
        Next

    End Sub

    Private Sub AddCorners()

        ' For each of the first eleven rows this adds the left corner (a, a+1, a+3, a+4) and the
        ' right corner (a+1, a+2, a+4, a+5); i = 0 gives 01,02,04,05 and 02,03,05,06, so 22
        ' corners in all.
        For i As Integer = 0 To 10
            Dim a As Integer = 1 + (i * 3)

            ComboBox2.Items.Add("Corner - " & _
                                a.ToString("00") & "," & _
                                (a + 1).ToString("00") & "," & _
                                (a + 3).ToString("00") & "," & _
                                (a + 4).ToString("00"))

            ComboBox2.Items.Add("Corner - " & _
                                (a + 1).ToString("00") & "," & _
                                (a + 2).ToString("00") & "," & _
                                (a + 4).ToString("00") & "," & _
                                (a + 5).ToString("00"))
        Next

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        'When player selects new stake
        CurrentStake = GetStake()
        ' Only updates the display; whether the balance covers the stake is checked when SPIN is
        ' pressed.
        Label3.Text = "Stake: $" & CurrentStake.ToString("0.00")
        UpdateBetLabel()

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

        'When player selects new bet
        If ComboBox2.SelectedItem Is Nothing Then Exit Sub
        CurrentBet = ComboBox2.SelectedItem.ToString()
        UpdateBetLabel()

    End Sub

    ''' <summary>
    ''' Strips "$" and parses, so "$25" yields 25; with no selection or text that will not parse, it
    ''' falls back to 1.
    ''' </summary>
    Private Function GetStake() As Decimal

        If ComboBox1.SelectedItem Is Nothing Then Return 1

        Dim StakeText As String = ComboBox1.SelectedItem.ToString()
        StakeText = StakeText.Replace("$", "")

        Dim Stake As Decimal

        If Decimal.TryParse(StakeText, Stake) Then
            Return Stake
        Else
            Return 1
        End If

    End Function

    ''' <summary>
    ''' Rereads CurrentBet as well as redrawing, so the label stays correct when the stake handler
    ''' calls it.
    ''' </summary>
    Private Sub UpdateBetLabel()

        If ComboBox2.SelectedItem Is Nothing Then Exit Sub
        CurrentBet = ComboBox2.SelectedItem.ToString()
        Label1.Text = "Bet: " & CurrentBet & " - $" & CurrentStake.ToString("0.00")

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        ' Ignores a second click while a spin is running, in addition to the button being disabled
        ' below.
        If SpinTimer.Enabled Then Exit Sub
        CurrentStake = GetStake()

        If CurrentStake > Balance Then
            MessageBox.Show("Not enough money for this bet.", "Roulette", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If ComboBox2.SelectedItem Is Nothing Then
            MessageBox.Show("Please select a bet.", "Roulette", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The stake is taken up front; a win adds the stake plus winnings back in FinishSpin, and
        ' a loss leaves it deducted.
        Balance -= CurrentStake
        UpdateBalance()

        SpinSequence = ""
        Label5.Text = "Sequence: "
        ' The upper bound is exclusive, so this picks index 0 to 37, one of the 38 pockets.
        FinalWheelPosition = Rnd.Next(0, RouletteWheel.Length)

        ' Exclusive upper bound again: 5 to 9 full turns.
        Dim FullSpins As Integer = Rnd.Next(5, 10)
        ' Forward distance from the current pocket to the landing pocket, wrapped round: from
        ' index 30 to index 5 gives -25, plus 38 = 13.
        Dim FinalSteps As Integer = FinalWheelPosition - WheelPosition

        If FinalSteps < 0 Then
            FinalSteps += RouletteWheel.Length
        End If

        ' E.g. 7 turns and 13 extra gives 7 * 38 + 13 = 279 steps; full turns add only multiples
        ' of 38, so 279 steps from index 30 end on index 5.
        TotalSteps = (FullSpins * RouletteWheel.Length) + FinalSteps
        CurrentStep = 0

        ' 5000 to 12000 ms inclusive, because the upper bound is exclusive.
        SpinMilliseconds = Rnd.Next(5000, 12001)
        SpinStartTime = DateTime.Now

        ' Disabling the combo boxes keeps CurrentBet and CurrentStake fixed until FinishSpin
        ' enables them again.
        Button1.Enabled = False
        ComboBox1.Enabled = False
        ComboBox2.Enabled = False
        SpinTimer.Start()

    End Sub

    Private Sub SpinTimer_Tick(sender As Object, e As System.EventArgs)

        'This timer tick moves the wheel and slows the spin down

        Dim ElapsedMs As Double = (DateTime.Now - SpinStartTime).TotalMilliseconds
        Dim TargetStep As Integer

        ' Fraction of the planned duration that has passed, clamped to 1 once the time is up.
        Dim Progress As Double = ElapsedMs / SpinMilliseconds
        If Progress > 1 Then Progress = 1

        ' Cubic ease-out, fast at first and slowing near the end: at progress 0.5 it is 1 - 0.5^3
        ' = 0.875, so with 279 steps the target is floor(244.125) = 244.
        Dim EasedProgress As Double = 1 - Math.Pow(1 - Progress, 3)
        TargetStep = CInt(Math.Floor(EasedProgress * TotalSteps))

        ' Keeps the step count from ever going backwards.
        If TargetStep < CurrentStep Then TargetStep = CurrentStep

        ' Catches up one pocket at a time, so early ticks may pass several pockets; each one is
        ' shown and recorded in the sequence, and the display is left on the last.
        While CurrentStep < TargetStep

            WheelPosition += 1

            If WheelPosition >= RouletteWheel.Length Then
                WheelPosition = 0
            End If

            CurrentStep += 1

            Dim ShownNumber As String = RouletteWheel(WheelPosition)
            TextBox1.Text = ShownNumber
            SetNumberColour(ShownNumber)
            AddToSequence(ShownNumber)

        End While

        ' At progress 1 the eased value is exactly 1, so the loop has already reached TotalSteps
        ' and the final pocket; the code below settles the position and display explicitly.
        If Progress >= 1 Then

            ' Stopped before FinishSpin so that no further ticks run while its message box is
            ' open.
            SpinTimer.Stop()

            WheelPosition = FinalWheelPosition

            Dim FinalShownNumber As String = RouletteWheel(FinalWheelPosition)
            TextBox1.Text = FinalShownNumber
            SetNumberColour(FinalShownNumber)

            FinishSpin()

        End If

    End Sub

    ''' <summary>
    ''' The first number goes in without a separator; later ones are joined with " → ".
    ''' </summary>
    Private Sub AddToSequence(number As String)

        'Adds numbers to the displayed sequence

        If SpinSequence = "" Then
            SpinSequence = number
        Else
            SpinSequence &= " → " & number
        End If

        Label5.Text = "Sequence: " & SpinSequence

    End Sub

    Private Sub FinishSpin()

        'When the spin is finished
        Dim Result As String = RouletteWheel(FinalWheelPosition)

        TextBox1.Text = Result
        SetNumberColour(Result)
        UpdateLastNumberLabel(Result)

        Dim Won As Boolean = IsWinningBet(Result)

        If Won Then
            ' The payout is the winnings per unit of stake: a $5 Split win gives 5 * 17 = 85 in
            ' winnings and 90 returned, because the stake is already gone from the balance.
            Dim Payout As Decimal = GetPayout()
            Dim WinningsOnly As Decimal = CurrentStake * Payout
            Balance += CurrentStake + WinningsOnly

            UpdateBalance()

            MessageBox.Show("WIN!" & vbCrLf & vbCrLf & _
                            "Result: " & Result & vbCrLf & _
                            "Bet: " & CurrentBet & vbCrLf & _
                            "Stake: $" & CurrentStake.ToString("0.00") & vbCrLf & _
                            "Winnings: $" & WinningsOnly.ToString("0.00") & vbCrLf & _
                            "Total returned: $" & (CurrentStake + WinningsOnly).ToString("0.00"), _
                            "Roulette WIN", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The balance is unchanged here; the stake was already deducted when the spin started.
            UpdateBalance()

            MessageBox.Show("LOSE" & vbCrLf & vbCrLf & _
                            "Result: " & Result & vbCrLf & _
                            "Bet: " & CurrentBet & vbCrLf & _
                            "Stake: $" & CurrentStake.ToString("0.00"), _
                            "Roulette", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Redraws the result after the message box closes.
        TextBox1.Text = Result
        SetNumberColour(Result)
        UpdateLastNumberLabel(Result)
        Label5.Text = "Sequence: " & SpinSequence

        ' Re-enables the controls disabled in Button1_Click, allowing the next spin.
        ComboBox1.Enabled = True
        ComboBox2.Enabled = True
        Button1.Enabled = True

    End Sub

    Private Function IsWinningBet(result As String) As Boolean

        ' Checks run in order: exact names first, then two-character single numbers, then
        ' prefix-based groups.
        If CurrentBet = "Red" Then Return IsRed(result)
        If CurrentBet = "Black" Then Return IsBlack(result)
        If CurrentBet = "Green" Then Return result = "0" OrElse result = "00"
        If CurrentBet = "00" Then Return result = "00"

        Dim SingleNumber As Integer

        ' The length test limits this to the "01" to "36" items; "00" was already handled above.
        If CurrentBet.Length = 2 AndAlso Integer.TryParse(CurrentBet, SingleNumber) Then
            If SingleNumber >= 1 AndAlso SingleNumber <= 36 Then
                Return result = SingleNumber.ToString("00")
            End If
        End If

        ' "0" and "00" both parse to 0, which is even, so the zeros never win Odd.
        If CurrentBet.StartsWith("Odd") Then
            Return (Integer.TryParse(result, SingleNumber) AndAlso _
                    SingleNumber Mod 2 <> 0)
        End If

        If CurrentBet.StartsWith("Even") Then
            ' The lower bound of 1 keeps the zeros from winning Even.
            Return (Integer.TryParse(result, SingleNumber) AndAlso _
                    SingleNumber >= 1 AndAlso _
                    SingleNumber Mod 2 = 0)
        End If

        If CurrentBet.StartsWith("Low") Then
            If Integer.TryParse(result, SingleNumber) Then
                If SingleNumber < 1 OrElse SingleNumber > 18 Then Return False
                Return True
            End If
            Return False
        End If

        If CurrentBet.StartsWith("High") Then
            If Integer.TryParse(result, SingleNumber) Then
                If SingleNumber < 19 OrElse SingleNumber > 36 Then Return False
                Return True
            End If
            Return False
        End If

        If CurrentBet.StartsWith("Dozen 1") Then
            If Integer.TryParse(result, SingleNumber) Then
                If SingleNumber < 1 OrElse SingleNumber > 12 Then Return False
                Return True
            End If
            Return False
        End If

        If CurrentBet.StartsWith("Dozen 2") Then
            If Integer.TryParse(result, SingleNumber) Then
                If SingleNumber < 13 OrElse SingleNumber > 24 Then Return False
                Return True
            End If
            Return False
        End If

        If CurrentBet.StartsWith("Dozen 3") Then
            If Integer.TryParse(result, SingleNumber) Then
                If SingleNumber < 25 OrElse SingleNumber > 36 Then Return False
                Return True
            End If
            Return False
        End If

        If CurrentBet.StartsWith("Column 1") Then
            If Integer.TryParse(result, SingleNumber) Then
                ' Column 1 is the numbers 1 to 34 with remainder 1 mod 3: 22 wins (22 mod 3 = 1),
                ' but 23 does not.
                If SingleNumber < 1 OrElse SingleNumber > 34 OrElse SingleNumber Mod 3 <> 1 Then Return False
                Return True
            End If
            Return False
        End If

        If CurrentBet.StartsWith("Column 2") Then
            If Integer.TryParse(result, SingleNumber) Then
                If SingleNumber < 2 OrElse SingleNumber > 35 OrElse SingleNumber Mod 3 <> 2 Then Return False
                Return True
            End If
            Return False
        End If

        If CurrentBet.StartsWith("Column 3") Then
            If Integer.TryParse(result, SingleNumber) Then
                If SingleNumber < 3 OrElse SingleNumber > 36 OrElse SingleNumber Mod 3 <> 0 Then Return False
                Return True
            End If
            Return False
        End If

        'Check if result is part of the combination
        If CurrentBet.StartsWith("Split - ") Then Return ResultIsInCombination(result, CurrentBet, 2)
        If CurrentBet.StartsWith("Street - ") Then Return ResultIsInCombination(result, CurrentBet, 3)
        If CurrentBet.StartsWith("Six-Line - ") Then Return ResultIsInCombination(result, CurrentBet, 6)
        If CurrentBet.StartsWith("Corner - ") Then Return ResultIsInCombination(result, CurrentBet, 4)

        Return False

    End Function

    Private Function ResultIsInCombination(result As String, bet As String, expectedNumbers As Integer) As Boolean

        ' Searching for "- " skips the hyphen inside "Six-Line", which has no space after it, so
        ' the dash found is the separator.
        Dim DashPosition As Integer = bet.IndexOf("- ")

        If DashPosition < 0 Then Return False

        ' The substring starts at the space after the dash, and Trim removes it: "Corner -
        ' 01,02,04,05" gives "01,02,04,05".
        Dim NumbersText As String = bet.Substring(DashPosition + 1).Trim()
        Dim Parts As String() = NumbersText.Split(","c)

        ' Text with the wrong count of numbers never wins.
        If Parts.Length <> expectedNumbers Then
            Return False
        End If

        For Each Part As String In Parts
            ' Plain string comparison, so it relies on the result and the bet both using the same
            ' zero-padded form.
            If Part.Trim() = result Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Returns winnings per unit of stake, not counting the returned stake; bet text not recognised
    ''' here gets 0.
    ''' </summary>
    Private Function GetPayout() As Decimal

        Dim SingleNumber As Integer

        If CurrentBet = "00" Then Return 35
        If CurrentBet = "Green" Then Return 35

        If CurrentBet.Length = 2 AndAlso Integer.TryParse(CurrentBet, SingleNumber) Then
            If SingleNumber >= 1 AndAlso SingleNumber <= 36 Then Return 35
        End If
        If CurrentBet = "Red" OrElse _
           CurrentBet = "Black" OrElse _
           CurrentBet.StartsWith("Odd") OrElse _
           CurrentBet.StartsWith("Even") OrElse _
           CurrentBet.StartsWith("Low") OrElse _
           CurrentBet.StartsWith("High") Then
            Return 1
        End If

        If CurrentBet.StartsWith("Dozen") OrElse _
           CurrentBet.StartsWith("Column") Then
            Return 2
        End If


        If CurrentBet.StartsWith("Street") Then Return 11
        If CurrentBet.StartsWith("Six-Line") Then Return 5
        If CurrentBet.StartsWith("Corner") Then Return 8
        If CurrentBet.StartsWith("Split") Then Return 17

        Return 0

    End Function

    ''' <summary>
    ''' Matches only exact two-character strings, so "1" would not count; "0" and "00" appear in
    ''' neither the red nor the black list.
    ''' </summary>
    Private Function IsRed(number As String) As Boolean

        Select Case number
            Case "01", "03", "05", "07", "09", _
                 "12", "14", "16", "18", "19", _
                 "21", "23", "25", "27", "30", _
                 "32", "34", "36"

                Return True
            Case Else
                Return False
        End Select

    End Function

    Private Function IsBlack(number As String) As Boolean

        Select Case number
            Case "02", "04", "06", "08", "10", "11", _
                 "13", "15", "17", "20", "22", "24", _
                 "26", "28", "29", "31", "33", "35"

                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Greens the zeros and colours the rest by the red and black lists; any other text shows black
    ''' on white.
    ''' </summary>
    Private Sub SetNumberColour(number As String)

        If number = "0" OrElse number = "00" Then
            TextBox1.BackColor = Color.Green
            TextBox1.ForeColor = Color.White
        ElseIf IsRed(number) Then
            TextBox1.BackColor = Color.Red
            TextBox1.ForeColor = Color.White
        ElseIf IsBlack(number) Then
            TextBox1.BackColor = Color.Black
            TextBox1.ForeColor = Color.White
        Else
            TextBox1.BackColor = Color.White
            TextBox1.ForeColor = Color.Black
        End If
        ' Puts the caret at the end with nothing selected, so the read-only box shows no
        ' highlighted text after each update.
        TextBox1.SelectionStart = TextBox1.Text.Length
        TextBox1.SelectionLength = 0

    End Sub

    Private Sub UpdateLastNumberLabel(number As String)

        Dim ColourText As String

        ' Same colour rules as SetNumberColour, with the colour name added to the label text.
        If number = "0" OrElse number = "00" Then
            ColourText = "GREEN"
            Label4.BackColor = Color.Green
            Label4.ForeColor = Color.White
        ElseIf IsRed(number) Then
            ColourText = "RED"
            Label4.BackColor = Color.Red
            Label4.ForeColor = Color.White
        ElseIf IsBlack(number) Then
            ColourText = "BLACK"
            Label4.BackColor = Color.Black
            Label4.ForeColor = Color.White
        Else
            ColourText = ""
            Label4.BackColor = Color.White
            Label4.ForeColor = Color.Black
        End If

        Label4.Text = "Last Number: " & number & " - " & ColourText
        Label4.TextAlign = ContentAlignment.MiddleCenter

    End Sub

    Private Sub UpdateBalance()

        ' Always shows two decimal places, e.g. 1000 shows as 1000.00.
        Label2.Text = "Balance: $" & Balance.ToString("0.00")

    End Sub

    Private Sub InformationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InformationToolStripMenuItem.Click
        ' Opens a new Form2 modally; Form1 does not respond until it is closed.
        Dim ChildForm As New Form2
        ChildForm.ShowDialog()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit raises FormClosing again, and under Mono nothing stops it from recursing.
        If e.CloseReason = CloseReason.ApplicationExitCall Then Exit Sub
        ' Each pass moves the window 30 px down and right and trims 60 px from its width and
        ' height, so it shrinks about its centre; Refresh and the 10 ms sleep make each step
        ' visible, and an exception ends the animation without skipping the exit below.
        Try
            Do
                Me.Top += 30
                Me.Left += 30
                Me.Width -= 60
                Me.Height -= 60
                Me.Refresh()

                System.Threading.Thread.Sleep(10)
            Loop Until Me.Top > Screen.PrimaryScreen.Bounds.Width

        Catch ex As Exception

        End Try
        ' Closes all forms; the FormClosing event this raises on Form1 returns at the early check
        ' above.
        System.Windows.Forms.Application.Exit()
    End Sub
End Class
