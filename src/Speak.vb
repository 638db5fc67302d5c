' Shows an animated three-panel indicator, then listens for speech and turns recognized phrases
' into text, either from the local engine or from Google's speech web service. A chain of one-shot
' timers drives the animation: Load starts Raise1, then Raise2, Raise3, Lift, Lift2 (only once)
' and finally the looping Life. Life's first tick starts StartRec, which loads the grammars and
' starts continuous recognition. In Online and Hybrid modes, each phrase's audio is written to
' temp.wav and posted with a rotating API key, and learned transcripts are appended to the
' dictionary file and loaded as new grammars. wordlist mirrors the dictionary file, and the flags
' i and o make StartRec and Lift2 start once.
Imports System.Net
Imports System.Net.Mime.MediaTypeNames
Imports Transitions
Imports System.Speech.Synthesis
Imports System.IO
Imports System.Speech.Recognition.SrgsGrammar
Imports System.Speech.Recognition

Public Class Speak
    ''' <summary>
    ''' Checked only by the SpeechRecognized handler; runoff and runon flip it, and the other
    ''' handlers do not read it.
    ''' </summary>
    Private run As Boolean = True
    ''' <summary>
    ''' Set on the first Life tick, so StartRec, and with it startSpeach, runs once however often
    ''' Life ticks or Think restarts the chain.
    ''' </summary>
    Private i As Boolean = False
    ''' <summary>
    ''' Set on the first Lift tick, so Lift2 starts once; later Lift starts from recognition only
    ''' recolor and raise pn1 and p4.
    ''' </summary>
    Dim o As Boolean = False
    ''' <summary>
    ''' Relative path, so it resolves against the process's current directory; it holds one
    ''' comma-separated list of words.
    ''' </summary>
    Public dic As String = "Dictionary.txt"
    ''' <summary>
    ''' Only Advanced and Both make a web transcript get added to the dictionary; Keyboard and None
    ''' are not tested in this class.
    ''' </summary>
    Enum LearningType
        Keyboard
        Advanced
        Both
        None
    End Enum
    ''' <summary>
    ''' Offline uses the engine's text; Online sends every recognized phrase to the web; Hybrid (the
    ''' Case Else below) sends only phrases matched by the dictation grammar named "Free".
    ''' </summary>
    Enum RecognitionType
        Offline
        Online
        Hybrid
    End Enum

    ''' <summary>
    ''' The body is empty, so the call returns Nothing; Off() = True then evaluates False, and the
    ''' handlers that test it carry on.
    ''' </summary>
    Public Function Off()

    End Function

    Public Function runoff()
        run = False
    End Function
    Public Function runon()
        run = True

    End Function
    ''' <summary>
    ''' rand.Next(1, 6) returns 1 to 5, because the upper bound is exclusive, so exactly one branch
    ''' runs. The form fades to that color over 500 ms while Skin's Panel4 takes it at once; CType
    ''' throws if Main_f's first control is not a Skin.
    ''' </summary>
    Public Function ColorChange()

        Dim color1 As Color = Color.FromArgb(204, 155, 0)
        Dim color2 As Color = Color.FromArgb(9, 149, 9)
        Dim color3 As Color = Color.FromArgb(210, 8, 27)
        Dim color4 As Color = Color.FromArgb(0, 127, 222)
        Dim color5 As Color = Color.FromArgb(235, 11, 64)
        Dim rand As New Random()
        Dim d As Integer = rand.Next(1, 6)
        If d = 1 Then
            Transition.run(Me, "BackColor", color1, New TransitionType_EaseInEaseOut(500))
            CType(Main_f.Controls.Item(0), Skin).Panel4.BackColor = color1
        ElseIf d = 2 Then
            Transition.run(Me, "BackColor", color2, New TransitionType_EaseInEaseOut(500))
            CType(Main_f.Controls.Item(0), Skin).Panel4.BackColor = color2
        ElseIf d = 3 Then
            Transition.run(Me, "BackColor", color3, New TransitionType_EaseInEaseOut(500))
            CType(Main_f.Controls.Item(0), Skin).Panel4.BackColor = color3
        ElseIf d = 4 Then
            Transition.run(Me, "BackColor", color4, New TransitionType_EaseInEaseOut(500))
            CType(Main_f.Controls.Item(0), Skin).Panel4.BackColor = color4
        ElseIf d = 5 Then
            Transition.run(Me, "BackColor", color5, New TransitionType_EaseInEaseOut(500))
            CType(Main_f.Controls.Item(0), Skin).Panel4.BackColor = color5
        End If

    End Function


    Private Sub Speak_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Starts the animation chain; recognition begins only once that chain reaches Life.
        Raise1.Start()
    End Sub

    ''' <summary>
    ''' Stopping Raise1 here makes Raise1 tick until Raise2's first tick, so p1, p2 and p3 rise one
    ''' after another.
    ''' </summary>
    Private Sub Raise2_Tick(sender As Object, e As EventArgs) Handles Raise2.Tick
        Transition.run(p2, "Top", 300, New TransitionType_CriticalDamping(400))
        Transition.run(p2, "Top", 295, New TransitionType_Bounce(800))
        Raise1.Stop()
        Raise3.Start()
    End Sub

    ''' <summary>
    ''' Stops both Raise2 and itself, ending the rising stage before Lift takes over.
    ''' </summary>
    Private Sub Raise3_Tick(sender As Object, e As EventArgs) Handles Raise3.Tick
        Transition.run(p3, "Top", 300, New TransitionType_CriticalDamping(400))
        Transition.run(p3, "Top", 290, New TransitionType_Bounce(800))
        Lift.Start()
        Raise2.Stop()
        Raise3.Stop()
    End Sub

    Private Sub Raise1_Tick(sender As Object, e As EventArgs) Handles Raise1.Tick
        Transition.run(pn1, "Top", 400, New TransitionType_EaseInEaseOut(400))
        Transition.run(p1, "Top", 300, New TransitionType_CriticalDamping(400))
        Transition.run(p1, "Top", 280, New TransitionType_Bounce(800))
        Raise2.Start()
    End Sub

    ''' <summary>
    ''' Runs once for each Start because it stops itself; the recognition handler also starts it to
    ''' replay the recolor and lift.
    ''' </summary>
    Private Sub Lift_Tick(sender As Object, e As EventArgs) Handles Lift.Tick
        ColorChange()
        p1.BackgroundImage = My.Resources.c
        p2.BackgroundImage = My.Resources.c
        p3.BackgroundImage = My.Resources.c
        Transition.run(pn1, "Top", 300, New TransitionType_CriticalDamping(250))
        p4.Visible = True
        Transition.run(p4, "Top", 220, New TransitionType_CriticalDamping(400))

        If o = False Then
            Lift2.Start()
            o = True
        End If

        Lift.Stop()
    End Sub

    ''' <summary>
    ''' Replays the chain from Raise1; since o and i are already set after the first pass, neither
    ''' Lift2 nor StartRec starts again.
    ''' </summary>
    Public Function Think()
        Raise1.Start()

    End Function

    Private Sub Lift2_Tick(sender As Object, e As EventArgs) Handles Lift2.Tick
        Transition.run(pn1, "Top", 280, New TransitionType_EaseInEaseOut(600))
        Transition.run(p1, "Top", 105, New TransitionType_Bounce(200))
        Transition.run(p2, "Top", 105, New TransitionType_Bounce(400))
        Transition.run(p3, "Top", 105, New TransitionType_Bounce(800))
        Transition.run(p1, "Top", 105, New TransitionType_Bounce(800))
        Transition.run(p2, "Top", 105, New TransitionType_Bounce(800))
        Transition.run(p3, "Top", 105, New TransitionType_Bounce(800))

        Life.Start()
        Lift2.Stop()

    End Sub

    ''' <summary>
    ''' Keeps ticking until speech is detected; each tick bounces the panels up (86, 75, 72) and
    ''' then back to 119.
    ''' </summary>
    Private Sub Life_Tick(sender As Object, e As EventArgs) Handles Life.Tick
        If i = False Then
            StartRec.Start()
            i = True
        End If
        Transition.run(p1, "Top", 86, New TransitionType_Bounce(1000))
        Transition.run(p2, "Top", 75, New TransitionType_Bounce(800))
        Transition.run(p3, "Top", 72, New TransitionType_Bounce(900))
        Transition.run(p1, "Top", 119, New TransitionType_Bounce(1000))
        Transition.run(p2, "Top", 119, New TransitionType_Bounce(800))
        Transition.run(p3, "Top", 119, New TransitionType_Bounce(900))
    End Sub
    ''' <summary>
    ''' WithEvents lets the Handles clauses bind to this single engine, which lives as long as the
    ''' form.
    ''' </summary>
    Private WithEvents reco As New SpeechRecognitionEngine
    ''' <summary>
    ''' Points at the key for the next web request and wraps to 0 after the last key.
    ''' </summary>
    Private keyindex As Integer = 0
    Private keys As New List(Of String)
    Private googletext As String = ""
    ''' <summary>
    ''' Normalizes to trimmed upper case, so " hello" and "HELLO" count as one word, and skips
    ''' blanks and duplicates. It then rewrites the whole file from wordlist: {"A","B"} plus "c"
    ''' becomes "A,B,C". A one-word grammar for just the new word is loaded beside the existing
    ''' ones.
    ''' </summary>
    Sub AddToDictionary(ByVal w As String)
        w = w.Trim.ToUpper

        If wordlist.Contains(w) = True Or _
           String.IsNullOrWhiteSpace(w) = True Then
            Exit Sub
        End If
        wordlist.Add(w)
        Dim wordsstring As String = ""
        For Each word In wordlist
            wordsstring = wordsstring & word & ","
        Next
        ' Drops the trailing comma; the list holds at least the new word here, so the string is
        ' never empty.
        wordsstring = Strings.Left(wordsstring, wordsstring.Length - 1)
        My.Computer.FileSystem.WriteAllText(dic, wordsstring, False)
        Dim doc As New SrgsDocument
        Dim rule As New SrgsRule("NewRule")
        Dim one As New SrgsOneOf(w)

        rule.Add(one)
        doc.Rules.Add(rule)
        doc.Root = rule
        Dim z As New Grammar(doc)
        z.Weight = 1
        reco.LoadGrammar(z)
    End Sub
    ''' <summary>
    ''' On Error Resume Next makes a failed write or unload skip to the next statement. Every
    ''' grammar not named "Free" is unloaded, including those added by AddToDictionary.
    ''' </summary>
    Sub unLoadCustomGrammars()
        On Error Resume Next
        wordlist.Clear()
        My.Computer.FileSystem.WriteAllText(dic, "", False)
        For Each gr As Grammar In reco.Grammars
            Select Case gr.Name
                Case "Free"
                Case Else
                    reco.UnloadGrammar(gr)
            End Select
        Next
    End Sub
    Private Sub reco_SpeechRecognized(ByVal sender As Object, ByVal e As System.Speech.Recognition.RecognitionEventArgs) Handles reco.SpeechRecognized
        If run Then
            If Off() = True Then Exit Sub
            Dim f As String = ""
            Select Case recogtype
                Case RecognitionType.Online
                    ' Any previous temp.wav is removed, and the phrase's captured audio is written
                    ' there for GoogleSpeechRecog to read back.
                    Try : Kill("temp.wav") : Catch ex As Exception : End Try
                    Dim a As New System.IO.FileStream("temp.wav", System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)

                    e.Result.Audio.WriteToWaveStream(a)
                    a.Close()
                    Lift.Start()
                    ' Repaints now, because GoogleSpeechRecog blocks until the web response
                    ' arrives.
                    Refresh()
                    GoogleSpeechRecog()
                    f = googletext
                    ' With spaces removed, only the bare "{" mark falls back to the engine's text;
                    ' a transcript may instead be learned into the dictionary.
                    Select Case f.Replace(" ", "")
                        Case "{"
                            f = e.Result.Text
                        Case Else
                            If learntype = LearningType.Advanced Or learntype = LearningType.Both Then
                                AddToDictionary(f)
                            End If
                    End Select


                Case RecognitionType.Offline
                    f = e.Result.Text
                Case Else
                    ' Hybrid: dictation matches go to the web, and dictionary-word matches keep
                    ' the engine's text.
                    Select Case e.Result.Grammar.Name
                        Case "Free"
                            Try : Kill("temp.wav") : Catch ex As Exception : End Try
                            Dim a As New System.IO.FileStream("temp.wav", System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)

                            e.Result.Audio.WriteToWaveStream(a)
                            a.Close()
                            Lift.Start()
                            Me.Refresh()

                            GoogleSpeechRecog()
                            f = googletext

                            Select Case f.Replace(" ", "")
                                Case "{"
                                    f = e.Result.Text

                                Case Else

                                    If learntype = LearningType.Advanced Or learntype = LearningType.Both Then
                                        AddToDictionary(f)
                                    End If
                            End Select

                        Case Else
                            f = e.Result.Text
                    End Select
            End Select
        End If
    End Sub
    Private Sub reco_SpeechFailed() Handles reco.SpeechRecognitionRejected
        If Off() = True Then Exit Sub

    End Sub
    ''' <summary>
    ''' Reads keys.txt and the dictionary file as comma-separated lists, blank entries skipped; a
    ''' missing file throws here.
    ''' </summary>
    Private Sub startSpeach()

        ' AddRange appends, so this relies on startSpeach running once; the keys feed
        ' GoogleSpeechRecog's rotation.
        keys.AddRange(My.Computer.FileSystem.ReadAllText("keys.txt").Split({","c}, StringSplitOptions.RemoveEmptyEntries))
        Try
            reco.UnloadAllGrammars()
        Catch ex As Exception : End Try
        Dim document As New SrgsDocument
        ' wordlist is rebuilt from the file, so AddToDictionary's later rewrites start from what
        ' was stored.
        Dim w() As String = My.Computer.FileSystem.ReadAllText(dic).Split({","c}, StringSplitOptions.RemoveEmptyEntries)
        wordlist.Clear()
        For Each word In w
            wordlist.Add(word)
        Next
        Dim rule As New SrgsRule("MyDic")
        ' One alternative per dictionary word.
        Dim o As New SrgsOneOf(w)
        rule.Add(o)
        document.Rules.Add(rule)
        document.Root = rule
        Dim gram As New DictationGrammar
        ' "Free" is the name that Hybrid mode and unLoadCustomGrammars test for.
        gram.Name = "Free"
        'Load our dictionary words
        ' With no words there is no dictionary grammar, and dictation is loaded alone.
        Dim gram2 As Grammar = If(w.Length > 0, New Grammar(document), Nothing)

        If gram2 IsNot Nothing Then gram2.Priority = 1 '; put this grammar in first
        ' The dictionary grammar gets weight 1 against 0.8 for dictation, on top of its priority.
        gram.Weight = 0.8
        If gram2 IsNot Nothing Then gram2.Weight = 1


        Try
            ' Loads run asynchronously, and any exception thrown here is swallowed.
            If gram2 IsNot Nothing Then reco.LoadGrammarAsync(gram2)
            reco.LoadGrammarAsync(gram)
        Catch ex As Exception : End Try

        Try
            reco.SetInputToDefaultAudioDevice()
            ' Multiple keeps recognizing after each phrase; without an input device, state falls
            ' back to the click prompt.
            reco.RecognizeAsync(System.Speech.Recognition.RecognizeMode.Multiple)
        Catch ex As Exception
            state = "Click to enable voice recognition..."
        End Try
    End Sub
    Private Sub state_changed() Handles reco.AudioStateChanged
        If Off() = True Then Exit Sub
        Try
            Select Case reco.AudioState
                Case AudioState.Silence
                    state = "Listening..."
                Case AudioState.Speech
                    state = "Recording..."
                Case Else
                    state = "Click to enable voice recognition..."
            End Select
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Reads temp.wav whole, posts it to Google's speech endpoint with the current key, and stores
    ''' the first transcript in googletext.
    ''' </summary>
    Public Sub GoogleSpeechRecog()
        On Error Resume Next
        ' "{" is the no-transcript mark: it stays unless this request brings a transcript.
        googletext = "{"
        ' With no keys loaded nothing is sent.
        Select Case keys.Count
            Case 0
                Exit Sub
            Case Else
        End Select
        Dim Filestr As System.IO.FileStream = System.IO.File.OpenRead("temp.wav")

        Dim ms As New MemoryStream()
        ms.SetLength(Filestr.Length)
        Filestr.Read(ms.GetBuffer(), 0, Filestr.Length)
        Filestr.Close()
        Dim audiobytes As Byte() = ms.GetBuffer()
        Dim wReq As HttpWebRequest = WebRequest.Create("https://www.google.com/speech-api/v2/recognize?output=json&lang=en-us&key=" & keys.Item(keyindex)) 'API v1 for speech is at "https://www.google.com/speech-api/v1/recognize?lang=en&client=chromium"
        ' With 3 keys and keyindex 2, this request uses keys(2) and the next one uses keys(0).
        Select Case keyindex
            Case keys.Count - 1
                keyindex = 0
            Case Else
                keyindex = keyindex + 1
        End Select

        wReq.Credentials = CredentialCache.DefaultCredentials
        wReq.Method = "POST"
        wReq.ContentType = "audio/l16; rate=16000"
        wReq.Referer = "www.voiceassist.example"
        wReq.ContentLength = audiobytes.Length
        Dim stream As System.IO.Stream = wReq.GetRequestStream()
        stream.Write(audiobytes, 0, audiobytes.Length)
        stream.Close()
        Dim resp As HttpWebResponse = wReq.GetResponse()
        ' A failure so far (no file, no connection, an error status) leaves the mark.
        If Err.Number <> 0 Then Exit Sub
        If resp.StatusCode = HttpStatusCode.OK Then
            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(resp.GetResponseStream())
            Dim respread As String = sr.ReadToEnd
            ' Both markers become the same separator, so piece 1 is the text between them:
            ' ..."transcript":"hi there","confidence":0.9... yields hi there. Only the first
            ' transcript in the response is used.
            respread = respread.Replace("""transcript"":""", "________________")
            respread = respread.Replace(""",""confidence"":", "________________")
            respread = Split(respread, "________________")(1)
            respread = Split(respread, """")(0)
            googletext = respread
        End If
        resp.Close()
    End Sub


    Private Sub reco_SpeechDetected(ByVal sender As Object, _
  ByVal e As System.Speech.Recognition.SpeechDetectedEventArgs) Handles reco.SpeechDetected
        If Off() = True Then Exit Sub

        ' Ends the idle bounce; Detected restarts it after one reaction pass.
        Life.Stop()
        Detected.Start()
    End Sub

    Private Sub StartRec_Tick(sender As Object, e As EventArgs) Handles StartRec.Tick
        ' One-shot, so the grammars load and recognition starts a single time.
        startSpeach()
        StartRec.Stop()
    End Sub


    ''' <summary>
    ''' One-shot reaction to speech: it recolors, bounces the panels, lets FixAign settle them at
    ''' 112 and resumes Life.
    ''' </summary>
    Private Sub Detected_Tick(sender As Object, e As EventArgs) Handles Detected.Tick
        ColorChange()
        Transition.run(p1, "Top", 80, New TransitionType_Bounce(300))
        Transition.run(p2, "Top", 58, New TransitionType_Bounce(400))
        Transition.run(p3, "Top", 75, New TransitionType_Bounce(800))
        FixAign.Start()
        Life.Start()

        Detected.Stop()
    End Sub
    Private state As String = "Listening..."


    ''' <summary>
    ''' In-memory copy of the dictionary; AddToDictionary writes the file from it, so the two must
    ''' match.
    ''' </summary>
    Dim wordlist As New List(Of String)
    Private timex As Integer = 0
    Public learntype As LearningType = LearningType.Both
    Public recogtype As RecognitionType = RecognitionType.Offline

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Calls three Skin methods on Main_f's first control, in this order.
        CType(Main_f.Controls.Item(0), Skin).RevertSkinColor()
        CType(Main_f.Controls.Item(0), Skin).RemoveSpeak()
        CType(Main_f.Controls.Item(0), Skin).Frameon()


    End Sub

    Private Sub FixAign_Tick(sender As Object, e As EventArgs) Handles FixAign.Tick
        Transition.run(p1, "Top", 112, New TransitionType_Acceleration(300))
        Transition.run(p2, "Top", 112, New TransitionType_Acceleration(400))
        Transition.run(p3, "Top", 112, New TransitionType_Acceleration(800))
        FixAign.Stop()
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub
End Class
