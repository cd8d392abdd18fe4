' Stand-in for the SAPI speech library (Interop.SpeechLib.dll), which does not exist outside
' Windows. It has one voice, and Speak writes each text to standard output, one line each.
Public Enum SpeechVoiceSpeakFlags
    SVSFDefault = 0
    SVSFlagsAsync = 1
End Enum

Public Class SpObjectToken
    Public ReadOnly Property Id As String

    Private ReadOnly msDescrizione As String

    Public Sub New(ByVal psId As String, ByVal psDescrizione As String)
        Id = psId
        msDescrizione = psDescrizione
    End Sub

    Public Function GetDescription(Optional ByVal Locale As Integer = 0) As String
        Return msDescrizione
    End Function
End Class

' The list of voices that GetVoices returns.
Public Class ISpeechObjectTokens
    Private ReadOnly moVoci As New List(Of SpObjectToken)

    Public Sub New(ByVal ParamArray poVoci() As SpObjectToken)
        moVoci.AddRange(poVoci)
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return moVoci.Count
        End Get
    End Property

    Public Function Item(ByVal Index As Integer) As SpObjectToken
        Return moVoci(Index)
    End Function
End Class

Public Class SpVoice
    Private Shared ReadOnly moVoci As New ISpeechObjectTokens(New SpObjectToken("SpeechLib\Voce", "Voce di prova (standard output)"))

    Public Property Voice As SpObjectToken = moVoci.Item(0)

    Public Function GetVoices(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens
        Return moVoci
    End Function

    Public Function Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer
        Console.WriteLine("Voce: " & Text)
        Return 0
    End Function
End Class
