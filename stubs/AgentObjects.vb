' Stand-in for the Microsoft Agent ActiveX control (AxAgentObjects) and its COM library
' (AgentObjects). The Agent server, which animates characters and speaks through a speech
' engine, can't be had here (no COM), so this plain stand-in only lets Buddy run: it reads
' the character file and writes each request the character gets as one line on standard
' output. Only the members that Form1 and its designer call are here.

Namespace AgentObjects

    Public Interface IAgentCtlCharacter
        Property LanguageID() As Integer
        Sub Show()
        Sub MoveTo(ByVal x As Integer, ByVal y As Integer)
        Sub Speak(ByVal text As String)
    End Interface

    ' A loaded character: each request is one line on standard output, in the order made.
    Public Class AgentCtlCharacter
        Implements IAgentCtlCharacter

        Public Property LanguageID() As Integer Implements IAgentCtlCharacter.LanguageID

        Public Sub Show() Implements IAgentCtlCharacter.Show
            Console.WriteLine("Show")
        End Sub

        Public Sub MoveTo(ByVal x As Integer, ByVal y As Integer) Implements IAgentCtlCharacter.MoveTo
            Console.WriteLine("MoveTo " & x & "," & y)
        End Sub

        Public Sub Speak(ByVal text As String) Implements IAgentCtlCharacter.Speak
            Console.WriteLine("Speak " & text)
        End Sub
    End Class

    Public Class AgentCtlCharacters

        Private m_Loaded As New Dictionary(Of String, IAgentCtlCharacter)

        ' Reads the character file, so a missing file throws FileNotFoundException.
        Public Sub Load(ByVal characterID As String, ByVal loadKey As String)
            File.ReadAllBytes(loadKey)
            m_Loaded(characterID) = New AgentCtlCharacter
        End Sub

        Public Function Item(ByVal characterID As String) As IAgentCtlCharacter
            Return m_Loaded(characterID)
        End Function
    End Class

End Namespace

Namespace AxAgentObjects

    ' Derives from Control: Mono's AxHost throws from CreateHandle once its form is shown.
    Public Class AxAgent
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState() As AxHost.State
        Public ReadOnly Property Characters() As New AgentObjects.AgentCtlCharacters

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
