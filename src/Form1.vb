' Loads an Agent character from Buddy.acf in the application folder, shows it and lets the user
' make it speak the text box contents with the button. A timer plays a fixed series of seven idle
' remarks. Each edit to the text box restarts that timer, so remarks come only after typing
' pauses. The form is held at one fixed size.
Imports System, System.IO, System.IO.Path, System.IO.Directory, System.Windows, AgentObjects, System.Windows.Forms

Public Class Form1

    Private BuddyCharacter As AgentObjects.IAgentCtlCharacter
    Private sChar As String
    ''' <summary>
    ''' Counts timer ticks and is never reset, so each remark plays once, in order.
    ''' </summary>
    Private icounter As Integer = 0

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sPath As String
        sPath = My.Application.Info.DirectoryPath
        Try
            sChar = sPath + "\Buddy.acf"
            AxAgent1.Characters.Load("CharacterID", sChar)
            ' The ID string must match the one passed to Load just above.
            BuddyCharacter = AxAgent1.Characters.Item("CharacterID")
            BuddyCharacter.LanguageID = 1033
            BuddyCharacter.Show()
            BuddyCharacter.MoveTo(150, 150)

            BuddyCharacter.Speak("Just type what you want me to say.")
        Catch ex As Exception
            ' If loading fails, BuddyCharacter can stay Nothing. The timer checks for that, and
            ' the button's own Try catches the resulting error.
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderBrowserDialog1.HelpRequest

    End Sub

    Private Sub btnSpeak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpeak.Click
        Try
            BuddyCharacter.Speak(TextBox1.Text)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Setting Width raises Resize again, but the nested call ends once both sizes match.
        If Me.Width <> 647 Or Me.Height <> 77 Then
            Me.Width = 647
            Me.Height = 77
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If BuddyCharacter Is Nothing Then Exit Sub
        icounter = icounter + 1

        Select Case icounter
            Case 1
                BuddyCharacter.Speak("Did I mention that I have been to Mars?")
            Case 2
                BuddyCharacter.Speak("Just a bunch of rocks on Mars.  I don't know what all the Hubbub was about.")
            Case 3
                BuddyCharacter.Speak("Do you have a treat for me?")
                ' From the third remark on, remarks come 15 seconds apart. Earlier ticks use the
                ' interval set on the timer itself.
                Timer1.Interval = 15000
            Case 4
                BuddyCharacter.Speak("Do you know what? I fought fires in California once.")
                BuddyCharacter.Speak("I have my own fire engine!")
            Case 5
                BuddyCharacter.Speak("I won in the luge competition at the Olympics a few years ago. You should have seen the picture they took of me.")
            Case 6
                BuddyCharacter.Speak("Did you check your pocket to see if you have a treat for me?")
            Case 7
                BuddyCharacter.Speak("I have the longest record for consecutive days of being voted employee of the day at Dordalia systems.")
        End Select
        ' Typing re-enables the timer. Ticks after the seventh match no case and say nothing.
        If icounter = 7 Then
            Timer1.Enabled = False
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Switching the timer off and on restarts its countdown, so every keystroke delays the
        ' next remark by a full interval.
        Timer1.Enabled = False
        Timer1.Enabled = True

    End Sub
End Class
