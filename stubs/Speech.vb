' Stand-in for System.Speech.Recognition (a Windows speech recogniser listening on a microphone;
' Windows-only, not usable here). There is no microphone: SetInputToDefaultAudioDevice fails as on a
' machine without one, so RecognizeAsync fails too. EmulateRecognize(text) matches text against the
' loaded grammars and raises the same events a spoken phrase would, on the caller's thread.
' Written from the callers in src/ (Speak.vb, ldr.vb); only the members they use.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Speech.Recognition.SrgsGrammar

Namespace System.Speech.Recognition.SrgsGrammar

    ''' <summary>A grammar document: its rules and the rule recognition starts from.</summary>
    Public Class SrgsDocument
        Public ReadOnly Property Rules As New SrgsRulesCollection
        Public Property Root As SrgsRule
    End Class

    ''' <summary>The rules of a document, found by their Id (an Id may appear only once).</summary>
    Public Class SrgsRulesCollection
        Inherits KeyedCollection(Of String, SrgsRule)
        Protected Overrides Function GetKeyForItem(item As SrgsRule) As String
            Return item.Id
        End Function
    End Class

    ''' <summary>Anything a rule can hold.</summary>
    Public MustInherit Class SrgsElement
    End Class

    ''' <summary>A named rule made of elements.</summary>
    Public Class SrgsRule
        Private ReadOnly items As New List(Of SrgsElement)
        Public Sub New(id As String)
            If String.IsNullOrEmpty(id) Then Throw New ArgumentNullException(NameOf(id))
            Me.Id = id
        End Sub
        Public Property Id As String
        Public ReadOnly Property Elements As ReadOnlyCollection(Of SrgsElement)
            Get
                Return items.AsReadOnly()
            End Get
        End Property
        Public Sub Add(element As SrgsElement)
            If element Is Nothing Then Throw New ArgumentNullException(NameOf(element))
            items.Add(element)
        End Sub
    End Class

    ''' <summary>A choice of one among several words or phrases; none may be blank.</summary>
    Public Class SrgsOneOf
        Inherits SrgsElement
        Private ReadOnly list As New List(Of String)
        Public Sub New(ParamArray items As String())
            If items IsNot Nothing Then list.AddRange(items)
            If list.Any(Function(w) String.IsNullOrEmpty(w)) Then Throw New ArgumentException("A word may not be blank.", NameOf(items))
        End Sub
        Public ReadOnly Property Words As ReadOnlyCollection(Of String)
            Get
                Return list.AsReadOnly()
            End Get
        End Property
    End Class

End Namespace

Namespace System.Speech.Recognition

    Public Enum RecognizeMode
        [Single]
        Multiple
    End Enum

    Public Enum AudioState
        Stopped
        Silence
        Speech
    End Enum

    ''' <summary>
    ''' A set of words to recognise, taken from the document's Root rule (or from all its rules when
    ''' no Root is set) when the grammar is made; later changes to the document do not reach it. A
    ''' document with no words is not a grammar.
    ''' </summary>
    Public Class Grammar
        Private ReadOnly list As New List(Of String)

        Protected Sub New()
        End Sub

        Public Sub New(srgsDocument As SrgsDocument)
            If srgsDocument Is Nothing Then Throw New ArgumentNullException(NameOf(srgsDocument))
            Dim rules As IEnumerable(Of SrgsRule) = srgsDocument.Rules
            If srgsDocument.Root IsNot Nothing Then rules = {srgsDocument.Root}
            For Each rule In rules
                For Each element In rule.Elements
                    Dim one = TryCast(element, SrgsOneOf)
                    If one IsNot Nothing Then list.AddRange(one.Words)
                Next
            Next
            If list.Count = 0 Then Throw New FormatException("The grammar document holds no words.")
        End Sub

        Public Property Name As String = ""
        Public Property Weight As Single = 1.0F
        Public Property Priority As Integer = 0

        ''' <summary>The words and phrases this grammar accepts, as given.</summary>
        Public ReadOnly Property Words As ReadOnlyCollection(Of String)
            Get
                Return list.AsReadOnly()
            End Get
        End Property

        ''' <summary>True when one of the words equals the text (trimmed, any case).</summary>
        Friend Overridable Function Accepts(text As String) As Boolean
            Dim t = text.Trim()
            If t.Length = 0 Then Return False
            Return list.Any(Function(w) w IsNot Nothing AndAlso
                                String.Equals(w.Trim(), t, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    ''' <summary>Free dictation: accepts any text that is not blank.</summary>
    Public Class DictationGrammar
        Inherits Grammar
        Public Sub New()
            MyBase.New()
        End Sub
        Friend Overrides Function Accepts(text As String) As Boolean
            Return text.Trim().Length > 0
        End Function
    End Class

    ''' <summary>
    ''' The sound of a recognised phrase. With no microphone there was no sound: it holds silence,
    ''' 0.1 s for each word of the text (at least one word), as 16 kHz 16-bit mono PCM.
    ''' </summary>
    Public Class RecognizedAudio
        Private Const Rate As Integer = 16000
        Private ReadOnly sampleCount As Integer

        Friend Sub New(text As String)
            Dim words = (If(text, "")).Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf},
                                             StringSplitOptions.RemoveEmptyEntries).Length
            sampleCount = Math.Max(1, words) * Rate \ 10
        End Sub

        ''' <summary>Writes a WAV file (RIFF, PCM) to the stream; the stream is left open.</summary>
        Public Sub WriteToWaveStream(outputStream As Stream)
            Dim dataBytes = sampleCount * 2
            Using ms As New MemoryStream(44 + dataBytes)
                Using w As New BinaryWriter(ms, Global.System.Text.Encoding.ASCII, True)
                    w.Write("RIFF".ToCharArray())
                    w.Write(36 + dataBytes)          ' size of what follows
                    w.Write("WAVE".ToCharArray())
                    w.Write("fmt ".ToCharArray())
                    w.Write(16)                       ' fmt chunk size
                    w.Write(CShort(1))                ' PCM
                    w.Write(CShort(1))                ' mono
                    w.Write(Rate)                     ' samples per second
                    w.Write(Rate * 2)                 ' bytes per second
                    w.Write(CShort(2))                ' block align
                    w.Write(CShort(16))               ' bits per sample
                    w.Write("data".ToCharArray())
                    w.Write(dataBytes)
                    w.Write(New Byte(dataBytes - 1) {}) ' silence
                End Using
                outputStream.Write(ms.GetBuffer(), 0, CInt(ms.Length))
            End Using
            outputStream.Flush()
        End Sub
    End Class

    Public Class RecognitionResult
        Friend Sub New(text As String, grammar As Grammar, audio As RecognizedAudio)
            Me.Text = text
            Me.Grammar = grammar
            Me.Audio = audio
        End Sub
        Public ReadOnly Property Text As String
        ''' <summary>The grammar that matched; Nothing for a rejected phrase.</summary>
        Public ReadOnly Property Grammar As Grammar
        Public ReadOnly Property Audio As RecognizedAudio
    End Class

    Public Class RecognitionEventArgs
        Inherits EventArgs
        Friend Sub New(result As RecognitionResult)
            Me.Result = result
        End Sub
        Public ReadOnly Property Result As RecognitionResult
    End Class

    Public Class SpeechRecognizedEventArgs
        Inherits RecognitionEventArgs
        Friend Sub New(result As RecognitionResult)
            MyBase.New(result)
        End Sub
    End Class

    Public Class SpeechRecognitionRejectedEventArgs
        Inherits RecognitionEventArgs
        Friend Sub New(result As RecognitionResult)
            MyBase.New(result)
        End Sub
    End Class

    Public Class SpeechDetectedEventArgs
        Inherits EventArgs
    End Class

    Public Class AudioStateChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Holds the loaded grammars. There is no audio input here, so it never listens; EmulateRecognize
    ''' stands for a spoken phrase.
    ''' </summary>
    Public Class SpeechRecognitionEngine
        Private ReadOnly loaded As New List(Of Grammar)

        Public Event SpeechDetected As EventHandler(Of SpeechDetectedEventArgs)
        Public Event SpeechRecognized As EventHandler(Of SpeechRecognizedEventArgs)
        Public Event SpeechRecognitionRejected As EventHandler(Of SpeechRecognitionRejectedEventArgs)
        Public Event AudioStateChanged As EventHandler(Of AudioStateChangedEventArgs)

        ''' <summary>A copy of the loaded grammars, so grammars can be unloaded while it is walked.</summary>
        Public ReadOnly Property Grammars As ReadOnlyCollection(Of Grammar)
            Get
                Return New ReadOnlyCollection(Of Grammar)(loaded.ToList())
            End Get
        End Property

        ''' <summary>Always Stopped: with no input the engine never hears anything.</summary>
        Public ReadOnly Property AudioState As AudioState = AudioState.Stopped

        Public Sub LoadGrammar(grammar As Grammar)
            If loaded.Contains(grammar) Then Throw New InvalidOperationException("The grammar is already loaded.")
            loaded.Add(grammar)
        End Sub

        ''' <summary>Loads at once (nothing here takes time).</summary>
        Public Sub LoadGrammarAsync(grammar As Grammar)
            LoadGrammar(grammar)
        End Sub

        Public Sub UnloadGrammar(grammar As Grammar)
            If Not loaded.Remove(grammar) Then Throw New ArgumentException("The grammar is not loaded.", NameOf(grammar))
        End Sub

        Public Sub UnloadAllGrammars()
            loaded.Clear()
        End Sub

        Public Sub SetInputToDefaultAudioDevice()
            Throw New InvalidOperationException("No audio input device (microphone) is present on this machine.")
        End Sub

        ''' <summary>Fails: no input can be set here, and the engine cannot listen without one.</summary>
        Public Sub RecognizeAsync(mode As RecognizeMode)
            Throw New InvalidOperationException("Cannot perform this operation while the recognizer has no audio input.")
        End Sub

        ''' <summary>
        ''' Treats the text as if it had been spoken. A grammar listing the text wins (higher Priority
        ''' first, then higher Weight, then the one loaded first); otherwise a loaded DictationGrammar
        ''' takes it (same order). Raises SpeechDetected then SpeechRecognized and returns the result;
        ''' when nothing matches raises SpeechDetected then SpeechRecognitionRejected and returns Nothing.
        ''' </summary>
        Public Function EmulateRecognize(inputText As String) As RecognitionResult
            Dim audio As New RecognizedAudio(inputText)
            RaiseEvent SpeechDetected(Me, New SpeechDetectedEventArgs())

            Dim byRank = Function(gs As IEnumerable(Of Grammar)) gs.
                OrderByDescending(Function(g) g.Priority).
                ThenByDescending(Function(g) g.Weight).
                FirstOrDefault()
            Dim snapshot = loaded.ToList()
            Dim winner = byRank(snapshot.Where(Function(g) TypeOf g IsNot DictationGrammar AndAlso g.Accepts(inputText)))
            If winner Is Nothing Then
                winner = byRank(snapshot.Where(Function(g) TypeOf g Is DictationGrammar AndAlso g.Accepts(inputText)))
            End If

            If winner Is Nothing Then
                RaiseEvent SpeechRecognitionRejected(Me, New SpeechRecognitionRejectedEventArgs(
                    New RecognitionResult(inputText, Nothing, audio)))
                Return Nothing
            End If
            Dim result As New RecognitionResult(inputText, winner, audio)
            RaiseEvent SpeechRecognized(Me, New SpeechRecognizedEventArgs(result))
            Return result
        End Function
    End Class

End Namespace
