' Each test shows a Form1 as the program does and reads, from standard output, what the
' stand-in character in stubs/ was asked to do.
Public Class Form1Tests

    Private Shared Function Run(ByVal job As Action(Of Buddy.Form1)) As String()
        Dim out As New StringWriter
        Dim saved As TextWriter = Console.Out
        Console.SetOut(out)
        Try
            Using form As New Buddy.Form1
                form.Show()
                job(form)
            End Using
        Finally
            Console.SetOut(saved)
        End Try
        Return out.ToString.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' Fires Timer1's Tick event, so the handler it is wired to runs.
    Private Shared Sub Tick(ByVal form As Buddy.Form1)
        ' Timer's OnTick is not public, so reflection calls it to raise Tick at once and in order,
        ' without waiting for the interval.
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Timer1, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub StartShowsMovesAndGreets()
        ' The job does nothing, so these three lines come from showing the form alone.
        Assert.Equal({"Show", "MoveTo 150,150", "Speak Just type what you want me to say."}, Run(Sub(f) Return))
    End Sub

    <Fact>
    Public Sub SpeakSaysTheTypedText()
        Dim lines = Run(Sub(f)
                            f.TextBox1.Text = "Hello, Buddy"
                            f.btnSpeak.PerformClick()
                        End Sub)
        ' Last is used because the three start-up lines come first.
        Assert.Equal("Speak Hello, Buddy", lines.Last)
    End Sub

    <Fact>
    Public Sub IdleLinesComeInTurnAndStop()
        Dim intervals As New List(Of Integer)
        Dim enabled As Boolean = True
        ' Interval is recorded before each of the seven ticks and once after, giving eight values.
        Dim lines = Run(Sub(f)
                            For i As Integer = 1 To 7
                                intervals.Add(f.Timer1.Interval)
                                Tick(f)
                            Next
                            intervals.Add(f.Timer1.Interval)
                            enabled = f.Timer1.Enabled
                        End Sub)
        ' Skip(3) drops the start-up lines; seven ticks are expected to give these eight lines in
        ' this order.
        Assert.Equal({"Speak Did I mention that I have been to Mars?",
                      "Speak Just a bunch of rocks on Mars.  I don't know what all the Hubbub was about.",
                      "Speak Do you have a treat for me?",
                      "Speak Do you know what? I fought fires in California once.",
                      "Speak I have my own fire engine!",
                      "Speak I won in the luge competition at the Olympics a few years ago. You should have seen the picture they took of me.",
                      "Speak Did you check your pocket to see if you have a treat for me?",
                      "Speak I have the longest record for consecutive days of being voted employee of the day at Dordalia systems."}, lines.Skip(3))
        ' The interval stays 10000 for the first three ticks and is 15000 from the fourth on.
        Assert.Equal({10000, 10000, 10000, 15000, 15000, 15000, 15000, 15000}, intervals)
        Assert.False(enabled)
    End Sub

    <Fact>
    Public Sub IdleTicksWithoutTheCharacterFileSayNothing()
        Dim character As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Buddy.acf")
        ' Closes the message box that tells of the failed load, so the test goes on.
        Dim closer As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler closer.Tick, Sub()
                                    ' ToList copies the forms first, since closing one changes
                                    ' OpenForms during the loop.
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList
                                        If Not TypeOf open Is Buddy.Form1 Then open.Close()
                                    Next
                                End Sub
        File.Move(character, character & ".away")
        Try
            ' Not even the start-up lines are expected once loading fails.
            Assert.Empty(Run(Sub(f) Tick(f)))
        Finally
            ' Puts the file back so later tests can load the character.
            File.Move(character & ".away", character)
            closer.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TypingTurnsTheTimerOnAgain()
        Dim enabled As Boolean = False
        Run(Sub(f)
                ' Seven ticks turn the timer off, as the previous test checks, before typing turns
                ' it on again.
                For i As Integer = 1 To 7
                    Tick(f)
                Next
                f.TextBox1.Text = "a"
                enabled = f.Timer1.Enabled
            End Sub)
        Assert.True(enabled)
    End Sub

    <Fact>
    Public Sub ResizeKeeps647By77()
        Dim size As Size
        Run(Sub(f)
                ' A larger size is asked for, yet 647 by 77 is expected to remain.
                f.Size = New Size(900, 400)
                size = f.Size
            End Sub)
        Assert.Equal(New Size(647, 77), size)
    End Sub

End Class
