' Drives a form that listens through a SpeechRecognitionEngine and animates p1, p2, p3 and pn1
' with the Transitions library as it goes. Loading the form starts a chain of timers (Raise1,
' Raise2, Raise3, Lift, Lift2). Each runs some transitions, starts the next timer and stops
' earlier ones, and the chain ends in the repeating Life timer. Detected speech interrupts Life
' through Detected and FixAign. startSpeach loads a word-list grammar read from the dictionary
' file, plus a dictation grammar named "Free", and starts continuous recognition. Depending on
' recogtype, a recognised phrase comes from the local result or from a web speech service, whose
' transcripts AddToDictionary can add to the word file and to the grammars.
Imports Transitions
Imports System.Speech.Synthesis
Imports System.Speech.Recognition
Imports System.Speech.Recognition.SrgsGrammar

Public Class ldr
    ''' <summary>
    ''' Only reco_SpeechRecognized reads this flag, and only runoff and runon change it.
    ''' </summary>
    Private run As Boolean = True
    Private o As Boolean = False
    Private i As Boolean = False
    ''' <summary>
    ''' The path is relative, so it resolves against the current directory. The file holds the
    ''' comma-separated uppercase words that AddToDictionary writes and startSpeach reads.
    ''' </summary>
    Public dic As String = "Dictionary.txt"

    ''' <summary>
    ''' reco_SpeechRecognized uses this to choose where the phrase comes from. Offline uses only the
    ''' local result. Online sends every result to the web service. Hybrid sends only matches from
    ''' the "Free" dictation grammar.
    ''' </summary>
    Public Enum RecognitionType
        Offline
        Online
        Hybrid
    End Enum

    ''' <summary>
    ''' Only Advanced and Both let web transcripts be learned in reco_SpeechRecognized; no other
    ''' value is tested in this class.
    ''' </summary>
    Public Enum LearningType
        Keyboard
        Advanced
        Both
        None
    End Enum

    Dim WithEvents reco As New SpeechRecognitionEngine
    Public Function Off()

    End Function
    ''' <summary>
    ''' This is the position in keys of the next key to send. GoogleSpeechRecog advances it after
    ''' each use and wraps it back to zero.
    ''' </summary>
    Dim keyindex As Integer = 0
    Dim keys As New List(Of String)
    ''' <summary>
    ''' GoogleSpeechRecog writes this and reco_SpeechRecognized reads it right after the call; "{"
    ''' means no transcript arrived.
    ''' </summary>
    Dim googletext As String = ""

    Public Function runoff()
        run = False
    End Function

    Public Function runon()
        run = True
    End Function

    Dim timex As Integer = 0
    Public recogtype As RecognitionType = RecognitionType.Offline
    Public learntype As LearningType = LearningType.Both

    Public Function ColorChange()
        Dim Yellow As Color = Color.FromArgb(204, 155, 0)
        Dim Green As Color = Color.FromArgb(9, 149, 9)
        Dim Red As Color = Color.FromArgb(210, 8, 27)
        Dim Blue As Color = Color.FromArgb(0, 127, 222)
        Dim Purple As Color = Color.FromArgb(235, 11, 64)

        Dim icr As New Random
        ' Next(1, 6) excludes 6, so w is 1 to 5 and exactly one branch matches. For example, w = 3
        ' fades to Red and stores array index 2, which is also Red.
        Dim w = icr.Next(1, 6)
        If w = 1 Then
            Transition.Run(Me, "BackColor", Yellow, New TransitionType_EaseInEaseOut(500))
        ElseIf w = 2 Then
            Transition.Run(Me, "BackColor", Green, New TransitionType_EaseInEaseOut(500))
        ElseIf w = 3 Then
            Transition.Run(Me, "BackColor", Red, New TransitionType_EaseInEaseOut(500))
        ElseIf w = 4 Then
            Transition.Run(Me, "BackColor", Blue, New TransitionType_EaseInEaseOut(500))
        ElseIf w = 5 Then
            Transition.Run(Me, "BackColor", Purple, New TransitionType_EaseInEaseOut(500))
        End If
        ' The colour being faded to; BackColor still holds the old one while the transition runs.
        My.Settings.Color = {Yellow, Green, Red, Blue, Purple}(w - 1)
    End Function

    Private Sub Speak_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This starts the timer chain; each timer starts the next one from its Tick handler.
        Raise1.Start()
    End Sub

    Private Sub Raise2_Tick(sender As Object, e As EventArgs) Handles Raise2.Tick
        ' Two transitions are issued on the same Top property back to back, with different targets
        ' and durations.
        Transition.Run(p1, "Top", 300, New TransitionType_CriticalDamping(400))
        Transition.Run(p1, "Top", 210, New TransitionType_Bounce(800))

        Transition.Run(p2, "Top", 300, New TransitionType_CriticalDamping(400))
        Transition.Run(p2, "Top", 295, New TransitionType_Bounce(700))

        ' Raise1 was left running by its own handler and is stopped only here.
        Raise1.Stop()
        Raise3.Start()
    End Sub

    Private Sub Raise3_Tick(sender As Object, e As EventArgs) Handles Raise3.Tick
        Transition.Run(p3, "Top", 300, New TransitionType_CriticalDamping(400))
        Transition.Run(p3, "Top", 293, New TransitionType_Bounce(550))

        ' Raise3 stops itself and Raise2, so each of them ticks once per chain.
        Lift.Start()
        Raise2.Stop()
        Raise3.Stop()
    End Sub

    Private Sub Raise1_Tick(sender As Object, e As EventArgs) Handles Raise1.Tick
        ' Raise1 does not stop itself; it can tick again before Raise2's first tick stops it.
        Transition.Run(pn1, "Top", 300, New TransitionType_EaseInEaseOut(200))
        Raise2.Start()
    End Sub

    Private Sub Lift_Tick(sender As Object, e As EventArgs) Handles Lift.Tick
        ColorChange()
        p1.BackgroundImage = My.Resources.c
        p2.BackgroundImage = My.Resources.c
        p3.BackgroundImage = My.Resources.c


        Life.Start()
        ' o turns True after the first Lift tick, so Lift2 starts only once in the form's life.
        ' Later runs of Lift only recolour and restart Life.
        If o = False Then
            Lift2.Start()
            o = True
        End If
        Lift.Stop()
    End Sub

    Public Function Think()
        ' This restarts the same chain that form load starts; once o is True, the chain ends
        ' without Lift2.
        Raise1.Start()
    End Function

    Private Sub Lift2_Tick(sender As Object, e As EventArgs) Handles Lift2.Tick
        Transition.Run(pn1, "Top", 280, New TransitionType_EaseInEaseOut(600))

        Transition.Run(p1, "Top", 105, New TransitionType_Bounce(200))
        Transition.Run(p2, "Top", 105, New TransitionType_Bounce(400))
        Transition.Run(p3, "Top", 105, New TransitionType_Bounce(800))

        Transition.Run(p1, "Top", 105, New TransitionType_Bounce(800))
        Transition.Run(p2, "Top", 105, New TransitionType_Bounce(800))
        Transition.Run(p3, "Top", 105, New TransitionType_Bounce(800))


        Life.Start()
        Lift2.Stop()
    End Sub

    ''' <summary>
    ''' Nothing in this handler stops Life, so it repeats at its interval until reco_SpeechDetected
    ''' stops it.
    ''' </summary>
    Private Sub Life_Tick(sender As Object, e As EventArgs) Handles Life.Tick
        Transition.Run(p1, "Top", 86, New TransitionType_Bounce(1000))
        Transition.Run(p2, "Top", 75, New TransitionType_Bounce(800))
        Transition.Run(p3, "Top", 72, New TransitionType_Bounce(900))

        Transition.Run(p1, "Top", 119, New TransitionType_Bounce(1000))
        Transition.Run(p2, "Top", 119, New TransitionType_Bounce(800))
        Transition.Run(p3, "Top", 119, New TransitionType_Bounce(900))
    End Sub
    Dim wordlist As New List(Of String)
    Dim state As String = "Listening..."
    Public Sub AddToDictionary(ByVal w As String)
        ' For example, "  hello " becomes "HELLO". A blank word, or one already in wordlist,
        ' leaves the file and the grammars untouched.
        Dim word As String = w.Trim.ToUpper
        If wordlist.Contains(word) Or String.IsNullOrWhiteSpace(word) Then
            Exit Sub
        End If
        wordlist.Add(word)
        ' With HELLO and WORLD listed, the loop builds "HELLO,WORLD," and trimming the last
        ' character gives "HELLO,WORLD". The list is never empty at this point, so Length - 1 is
        ' never negative.
        Dim st As String = ""
        For Each s In wordlist
            st &= s & ","
        Next
        st = Microsoft.VisualBasic.Left(st, st.Length - 1)

        ' False overwrites the whole file, so after each add the file mirrors wordlist.
        My.Computer.FileSystem.WriteAllText(dic, st, False)


        ' Create the grammar
        Dim wordGrammar As New SrgsDocument()
        ' Each added word gets its own one-word grammar, loaded beside the others. It is not named
        ' "Free", so unLoadCustomGrammars removes it.
        Dim wordRule As New SrgsRule("NewRule")
        Dim wordOneOf As New SrgsOneOf(New String() {word})

        wordRule.Add(wordOneOf)
        wordGrammar.Rules.Add(wordRule)
        wordGrammar.Root = wordRule
        Dim gra As New Grammar(wordGrammar)
        gra.Weight = 1
        reco.LoadGrammar(gra)
    End Sub
    Public Sub unLoadCustomGrammars()
        ' Any error is skipped and execution goes on with the next statement, so one failed unload
        ' does not end the loop.
        On Error Resume Next
        wordlist.Clear()
        My.Computer.FileSystem.WriteAllText(dic, "", False)
        Dim gr As Grammar
        ' Only the dictation grammar named "Free" is kept. The dictionary grammar and every
        ' per-word grammar are unloaded, while the emptied file keeps startSpeach from rebuilding
        ' them.
        For Each gr In reco.Grammars
            Select Case gr.Name
                Case "Free" 'Do Nothing
                Case Else : reco.UnloadGrammar(gr)
            End Select
        Next
    End Sub

    Private Sub reco_SpeechRecognized(sender As Object, e As RecognitionEventArgs) Handles reco.SpeechRecognized
        If run = True Then
            If Off() = True Then Exit Sub

            Dim phrase As String = ""
            Select Case recogtype
                Case RecognitionType.Online
                    ' The old temp.wav is deleted first, ignoring the error if it is absent. This
                    ' result's audio is then written for GoogleSpeechRecog to read.
                    Try : Kill("temp.wav") : Catch ex As Exception : End Try
                    Dim fs As New IO.FileStream("temp.wav", IO.FileMode.Create, IO.FileAccess.ReadWrite)
                    e.Result.Audio.WriteToWaveStream(fs)
                    fs.Close()

                    Lift.Start()
                    ' Refresh repaints the form before GoogleSpeechRecog holds this thread on its
                    ' synchronous web request.
                    Me.Refresh()

                    GoogleSpeechRecog()

                    phrase = googletext
                    ' Spaces are removed before the comparison, so only the bare "{" mark falls
                    ' back to the local text. Any real transcript may be learned.
                    Select Case phrase.Replace(" ", "")

                        Case "{"
                            phrase = e.Result.Text
                        Case Else
                            If (learntype = LearningType.Advanced Or learntype = LearningType.Both) Then
                                AddToDictionary(phrase)
                            End If

                    End Select

                Case RecognitionType.Offline
                    phrase = e.Result.Text
                ' This branch covers Hybrid.
                Case Else


                    ' Only a dictation match goes to the web service; matches from word grammars
                    ' keep the local text.
                    Select Case e.Result.Grammar.Name
                        Case "Free"
                            Try : Kill("temp.wav") : Catch ex As Exception : End Try
                            Dim fs As New IO.FileStream("temp.wav", IO.FileMode.Create, IO.FileAccess.ReadWrite)
                            e.Result.Audio.WriteToWaveStream(fs)
                            fs.Close()

                            Lift.Start()
                            Me.Refresh()

                            GoogleSpeechRecog()

                            phrase = googletext
                            Select Case phrase.Replace(" ", "")

                                Case "{"
                                    phrase = e.Result.Text
                                Case Else
                                    If (learntype = LearningType.Advanced Or learntype = LearningType.Both) Then
                                        AddToDictionary(phrase)
                                    End If

                            End Select
                        Case Else
                            phrase = e.Result.Text
                    End Select

            End Select
        End If
    End Sub
    Private Sub reco_SpeechFailed() Handles reco.SpeechRecognitionRejected
        If Off() = True Then Exit Sub
    End Sub
    Private Sub startSpeach()
        ' keys.txt must exist. AddRange appends, so a second call repeats every key in the
        ' rotation.
        keys.AddRange(My.Computer.FileSystem.ReadAllText("keys.txt").Split({","c}, StringSplitOptions.RemoveEmptyEntries))
        Try
            reco.UnloadAllGrammars()
        Catch ex As Exception

        End Try
        Dim DictionaryGrammar As New SrgsDocument()
        ' The dictionary file must exist, since reading it has no error handling here. Blank
        ' entries (an emptied file reads as one) are skipped, as a grammar word may not be blank.
        Dim butvocab As String() = My.Computer.FileSystem.ReadAllText(dic).Split({","c}, StringSplitOptions.RemoveEmptyEntries)
        ' wordlist is reloaded from the file so that AddToDictionary's duplicate check agrees with
        ' the grammar being built.
        wordlist.Clear()
        For Each s As String In butvocab
            wordlist.Add(s)
        Next
        Dim DictionaryRule As New SrgsRule("MyDic")
        Dim DictionaryWords As New SrgsOneOf(butvocab)
        DictionaryRule.Add(DictionaryWords)
        DictionaryGrammar.Rules.Add(DictionaryRule)
        DictionaryGrammar.Root = DictionaryRule

        Dim freeSpeechGrammar As New DictationGrammar()
        freeSpeechGrammar.Name = "Free"
        ' With no words there is no dictionary grammar, and dictation is loaded alone.
        Dim dictGrammar As Grammar = If(butvocab.Length > 0, New Grammar(DictionaryGrammar), Nothing)
        ' Priority 1 is above the dictation grammar's unchanged priority, and a weight of 1
        ' against 0.8 leans the same way, toward dictionary words.
        If dictGrammar IsNot Nothing Then dictGrammar.Priority = 1

        freeSpeechGrammar.Weight = 0.8
        If dictGrammar IsNot Nothing Then dictGrammar.Weight = 1

        Try
            ' Both grammars load asynchronously, and exceptions raised by these calls are ignored.
            If dictGrammar IsNot Nothing Then reco.LoadGrammarAsync(dictGrammar)
            reco.LoadGrammarAsync(freeSpeechGrammar)
        Catch ex As Exception : End Try


        Try
            reco.SetInputToDefaultAudioDevice()
            ' Multiple mode keeps recognising after each result instead of stopping at the first.
            reco.RecognizeAsync(RecognizeMode.Multiple)
        Catch ex As Exception
            ' If there is no usable input device or recognition cannot start, state holds this
            ' prompt.
            state = "Click to enable voice recognition..."
        End Try
    End Sub

    Private Sub state_changed() Handles reco.AudioStateChanged
        If Off() = True Then Exit Sub

        Try
            ' Silence maps to "Listening...", speech to "Recording...", and any other audio state
            ' to the enable prompt.
            Select Case reco.AudioState
                Case AudioState.Silence
                    state = "Listening..."
                Case AudioState.Speech
                    state = "Recording..."
                Case Else    'Anything else.  
                    state = "Click to enable voice recognition..."
            End Select
        Catch ex As Exception
        End Try

    End Sub

    Public Sub GoogleSpeechRecog()
        On Error Resume Next
        ' "{" is the no-transcript mark: it stays unless this request brings a transcript.
        googletext = "{"
        Select Case True
            ' With no keys loaded, nothing is sent.
            Case keys.Count = 0
                Exit Sub
        End Select
        ' This reads the temp.wav that reco_SpeechRecognized just wrote.
        Dim fs As IO.FileStream = IO.File.OpenRead("temp.wav")

        Dim stm As New IO.MemoryStream
        stm.SetLength(fs.Length)

        fs.Read(stm.GetBuffer, 0, fs.Length)

        fs.Close()
        Dim lastReading = stm.GetBuffer
        'upload the request to google  
        Dim wReq As Net.HttpWebRequest = DirectCast(Net.HttpWebRequest.Create("https://www.google.com/speech-api/v2/recognize?output=json&lang=en-us&key=" & keys(keyindex)), Net.HttpWebRequest)
        'Update the key index we used
        Select Case keyindex
            ' With three keys, the index used runs 0, 1, 2, 0. It advances before the request is
            ' sent, so a failed request still moves the rotation on.
            Case keys.Count - 1
                keyindex = 0
            Case Else
                keyindex += 1
        End Select

        wReq.Credentials = Net.CredentialCache.DefaultCredentials
        wReq.Method = "POST"
        wReq.ContentType = "audio/l16; rate=16000"
        wReq.Referer = "www.voice-sample.example"
        wReq.ContentLength = lastReading.Length
        Dim wStream As IO.Stream = wReq.GetRequestStream
        wStream.Write(lastReading, 0, lastReading.Length)
        wStream.Close()
        Dim wResp As Net.HttpWebResponse = DirectCast(wReq.GetResponse, Net.HttpWebResponse)
        ' A failure so far (no file, no connection, an error status) leaves the mark.
        If Err.Number <> 0 Then Exit Sub
        If wResp.StatusCode = Net.HttpStatusCode.OK Then
            Dim sr As New IO.StreamReader(wResp.GetResponseStream)
            Dim rawResp As String = sr.ReadToEnd
            ' Both field delimiters become the same marker, so piece 1 of the split is the
            ' transcript. For example, "transcript":"hello there","confidence":0.9 yields "hello
            ' there", and cutting at the first quote also handles a transcript with no confidence
            ' field.
            rawResp = rawResp.Replace("""transcript"":""", "________________")
            rawResp = rawResp.Replace(""",""confidence"":", "________________")
            ' If there is no transcript field, this split has one piece and index 1 raises an
            ' error, which is skipped. The next line then cuts the whole body at its first quote,
            ' so a body starting {"result":[]} gives "{".
            rawResp = Split(rawResp, "________________")(1)
            rawResp = Split(rawResp, """")(0)
            googletext = rawResp
        End If
        wResp.Close()

    End Sub
    Private Sub reco_SpeechDetected(sender As Object, e As SpeechDetectedEventArgs) Handles reco.SpeechDetected
        If Off() = True Then Exit Sub
        ' Life is stopped and control passes to Detected, which restarts Life after its own
        ' motion.
        Life.Stop()
        Detected.Start()
    End Sub

    Private Sub Detected_Tick(sender As Object, e As EventArgs) Handles Detected.Tick
        ColorChange()
        Transition.Run(p1, "Top", 80, New TransitionType_Bounce(300))
        Transition.Run(p2, "Top", 58, New TransitionType_Bounce(400))

        Transition.Run(p3, "Top", 75, New TransitionType_Bounce(800))

        ' On its single tick, FixAign moves all three to Top 112 and then stops itself.
        FixAign.Start()
        Life.Start()
        Detected.Stop()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub FixAign_Tick(sender As Object, e As EventArgs) Handles FixAign.Tick
        Transition.Run(p1, "Top", 112, New TransitionType_Acceleration(300))
        Transition.Run(p2, "Top", 112, New TransitionType_Acceleration(400))
        Transition.Run(p3, "Top", 112, New TransitionType_Acceleration(800))
        FixAign.Stop()
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs)

    End Sub
End Class
