Imports System.Reflection
Imports System.Speech.Recognition
Imports Cyvinix

''' <summary>
''' The tests drive the Skin inside Main_f and the controls it hosts, reaching some non-public
''' members through reflection, and exercise the Speak and ldr listeners through a
''' SpeechRecognitionEngine that can emulate spoken input.
''' </summary>
Public Class RitaTests
    ''' <summary>Opens the Rita window as the browser does and waits for its feed.</summary>
    Private Shared Function OpenRita() As Skin
        Dim rita = Cyvinix.My.MyProject.Forms.Main_f
        rita.Show()
        Dim skin = CType(rita.Controls(0), Skin)
        ' The window counts as ready once XFeed holds its single Framework.
        Assert.True(UI.WaitFor(Function() skin.XFeed.Controls.Count = 1))
        Return skin
    End Function

    Private Shared Function Feed(skin As Skin) As Framework
        Return CType(skin.XFeed.Controls(0), Framework)
    End Function

    ''' <summary>
    ''' Reads a non-public instance property by name; if no such property exists, GetProperty
    ''' returns Nothing and the call throws NullReferenceException.
    ''' </summary>
    Private Shared Function Member(target As Object, name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    <Fact>
    Public Sub StartSlidesTitleInAndAddsFeed()
        UI.Run(Sub()
                   Dim skin = OpenRita()
                   Assert.IsType(Of Framework)(skin.XFeed.Controls(0))
                   ' After opening, the title panel shrinks to height 0 and XtraControls settles
                   ' at top 1.
                   Assert.True(UI.WaitFor(Function() skin.Panel5.Height = 0 AndAlso skin.XtraControls.Top = 1))
                   Assert.True(skin.XtraControls.Visible)
                   Assert.True(skin.Panel4.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowMovesResizesMaximisesAndCloses()
        UI.Run(Sub()
                   Dim skin = OpenRita()
                   Dim rita = skin.ParentForm
                   Raise(skin.Panel4, "OnMouseEnter", EventArgs.Empty)
                   ' Entering the title bar is expected to widen Panel2 to 34.
                   Assert.True(UI.WaitFor(Function() skin.Panel2.Width = 34))

                   ' The press at (50,10) and the move to (80,30) differ by (30,20), and the
                   ' window must move by exactly that from its start; the cursor is placed to
                   ' match each event.
                   Dim start = rita.Location
                   Cursor.Position = New Point(start.X + 50, start.Y + 10)
                   Raise(skin.Panel4, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 10, 0))
                   Cursor.Position = New Point(start.X + 80, start.Y + 30)
                   Raise(skin.Panel4, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 80, 30, 0))
                   Raise(skin.Panel4, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 80, 30, 0))
                   Assert.Equal(New Point(start.X + 30, start.Y + 20), rita.Location)

                   Dim size = rita.Size
                   ' Holding Button6 makes the window follow the cursor: a (40,25) move must grow
                   ' it by (40,25), and releasing stops the Resize timer and restores full
                   ' opacity.
                   Assert.True(UI.WaitFor(Function() skin.Panel8.Visible))
                   Raise(skin.Button6, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Cursor.Position = Cursor.Position + New Size(40, 25)
                   Assert.True(UI.WaitFor(Function() rita.Size = size + New Size(40, 25)))
                   Raise(skin.Button6, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Assert.False(skin.Resize.Enabled)
                   Assert.Equal(1.0, rita.Opacity)

                   size = rita.Size
                   ' Button5 toggles between the primary screen's full size and the size held
                   ' before.
                   skin.Button5.PerformClick()
                   Assert.True(UI.WaitFor(Function() rita.Size = Screen.PrimaryScreen.Bounds.Size))
                   skin.Button5.PerformClick()
                   Assert.True(UI.WaitFor(Function() rita.Size = size))

                   ' Button4 closes the window and disposes it.
                   skin.Button4.PerformClick()
                   Assert.True(rita.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub FeedShowsReplyErrorAndLoading()
        UI.Run(Sub()
                   Dim skin = OpenRita()
                   Dim f = Feed(skin)
                   Settings.c_ans = "The answer is 42"
                   ' getreply shows Settings.c_ans in the feed label, and errorevent then replaces
                   ' it with a fixed apology.
                   skin.getreply()
                   Assert.Equal("The answer is 42", f.Label1.Text)
                   Assert.True(UI.WaitFor(Function() f.Panel8.Height = 75 AndAlso f.Panel1.Height = 122))
                   skin.errorevent()
                   Assert.Equal("Sorry i can`t proccess that query at the moment", f.Label1.Text)
                   ' LoadGif and offGif toggle the loading image, Frameoff and Frameon toggle the
                   ' feed, and GetFeed hides Return_1.
                   skin.LoadGif()
                   Assert.True(f.LdGif.Visible)
                   skin.offGif()
                   Assert.False(f.LdGif.Visible)
                   skin.Frameoff()
                   Assert.False(f.Visible)
                   skin.Frameon()
                   Assert.True(f.Visible)
                   skin.Return_1.Visible = True
                   skin.GetFeed()
                   Assert.False(skin.Return_1.Visible)
                   skin.RevertSkinColor()
                   ' Colours are compared by ToArgb because Color equality also weighs whether a
                   ' colour is named, so a known colour and FromArgb with the same channels would
                   ' not be equal.
                   Assert.True(UI.WaitFor(Function() skin.Panel4.BackColor.ToArgb() = Color.FromArgb(26, 36, 40).ToArgb()))
                   ' Chatmode removes the feed and hides XtraControls.
                   skin.Chatmode()
                   Assert.Empty(skin.XFeed.Controls)
                   Assert.False(skin.XtraControls.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub AppFrameAndDrawerOpenOverFeedAndClose()
        UI.Run(Sub()
                   Dim skin = OpenRita()
                   Dim f = Feed(skin)
                   ' Newframe adds exactly one AppFramework over the feed and hides the feed's
                   ' Frame until it closes.
                   skin.Newframe()
                   Dim app = f.Controls.OfType(Of AppFramework)().Single()
                   Assert.False(f.Frame.Visible)
                   Assert.True(UI.WaitFor(Function() app.Panel3.Top = 1))
                   ' Button5 toggles the panel between filling the frame and its own size; Button1
                   ' removes the app, after which Frame shows again.
                   app.Button5.PerformClick()
                   Assert.Equal(DockStyle.Fill, app.Panel3.Dock)
                   app.Button5.PerformClick()
                   Assert.Equal(DockStyle.None, app.Panel3.Dock)
                   app.Button1.PerformClick()
                   Assert.True(UI.WaitFor(Function() Not f.Controls.Contains(app)))
                   Assert.True(f.Frame.Visible)

                   ' The private click handler is invoked directly with no sender; it must add one
                   ' AppDrawer that slides to top 150, and the drawer's Button1 removes it at
                   ' once, unlike the app, which leaves only after a wait.
                   GetType(Skin).GetMethod("Button3_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(skin, {Nothing, EventArgs.Empty})
                   Dim drawer = f.Controls.OfType(Of AppDrawer)().Single()
                   Assert.True(UI.WaitFor(Function() drawer.Panel3.Top = 150))
                   drawer.Button1.PerformClick()
                   Assert.False(f.Controls.Contains(drawer))
                   Assert.True(f.Frame.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ListeningPanelStartsListensAndCloses()
        UI.Run(Sub()
                   Dim skin = OpenRita()
                   Dim f = Feed(skin)
                   f.Button1.PerformClick()
                   Dim speak = f.Controls.OfType(Of Speak)().Single()
                   Assert.False(f.Frame.Visible)
                   Dim words = Path.Combine(TempDir(), "Dictionary.txt")
                   ' The dictionary file is a comma-separated upper-case word list; once loaded,
                   ' two grammars are expected, one of them "Free", and "alpha" must be matched by
                   ' the other rather than by dictation.
                   File.WriteAllText(words, "ALPHA,BETA")
                   speak.dic = words
                   Dim reco = CType(Member(speak, "reco"), SpeechRecognitionEngine)
                   Assert.True(UI.WaitFor(Function() reco.Grammars.Count = 2))
                   Assert.Contains(reco.Grammars, Function(g) g.Name = "Free")
                   Assert.NotEqual("Free", reco.EmulateRecognize("alpha").Grammar.Name)
                   Assert.True(speak.Detected.Enabled)

                   ' temp.wav is relative to the current directory; deleting it first ensures the
                   ' RIFF check reads the WAV written by this online recognition.
                   File.Delete("temp.wav")
                   speak.recogtype = Speak.RecognitionType.Online
                   reco.EmulateRecognize("open the news")
                   Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(File.ReadAllBytes("temp.wav"), 0, 4))
                   Assert.True(speak.Lift.Enabled)

                   ' ColorChange gives the title bar one of five fixed colours, and the panel's
                   ' background must follow it.
                   speak.ColorChange()
                   Dim colours = {Color.FromArgb(204, 155, 0), Color.FromArgb(9, 149, 9), Color.FromArgb(210, 8, 27), Color.FromArgb(0, 127, 222), Color.FromArgb(235, 11, 64)}
                   Dim titleColour = skin.Panel4.BackColor
                   Assert.Contains(titleColour, colours)
                   Assert.True(UI.WaitFor(Function() speak.BackColor = skin.Panel4.BackColor))

                   ' Closing the panel removes it, shows Frame again and returns the title bar to
                   ' (26,36,40).
                   speak.Button1.PerformClick()
                   Assert.False(f.Controls.Contains(speak))
                   Assert.True(f.Frame.Visible)
                   Assert.True(UI.WaitFor(Function() skin.Panel4.BackColor.ToArgb() = Color.FromArgb(26, 36, 40).ToArgb()))
               End Sub)
    End Sub

    <Fact>
    Public Sub DictionaryLearnsWordsOnceAndForgetsThem()
        UI.Run(Sub()
                   ' Both listener types go through Object, so the calls are late-bound and each
                   ' type must expose the same members.
                   For Each listener As Object In {New Speak, New ldr}
                       Dim words = Path.Combine(TempDir(), "Dictionary.txt")
                       listener.dic = words
                       Dim reco = CType(Member(listener, "reco"), SpeechRecognitionEngine)
                       Dim free As New DictationGrammar With {.Name = "Free"}
                       reco.LoadGrammar(free)
                       ' Words are trimmed and upper-cased, a repeat in another case is ignored
                       ' and blank input adds nothing, so these four calls leave "GAMMA,DELTA" and
                       ' one single-word grammar per word beside the dictation one, 3 in all.
                       listener.AddToDictionary(" gamma ")
                       listener.AddToDictionary("Gamma")
                       listener.AddToDictionary("   ")
                       listener.AddToDictionary("delta")
                       Assert.Equal("GAMMA,DELTA", File.ReadAllText(words))
                       Assert.Equal(3, reco.Grammars.Count)
                       Assert.Equal("DELTA", reco.EmulateRecognize("DELTA").Grammar.Words.Single())

                       ' Unloading empties the file and removes every grammar except the dictation
                       ' one loaded here.
                       listener.unLoadCustomGrammars()
                       Assert.Equal("", File.ReadAllText(words))
                       Assert.Same(free, reco.Grammars.Single())

                       ' Started again with the emptied dictionary, it listens with dictation alone.
                       listener.GetType().GetMethod("startSpeach", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(listener, Nothing)
                       Assert.Equal("Free", reco.Grammars.Single().Name)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub IndicatorStoresColourAndThinksAgain()
        UI.Run(Sub()
                   Dim indicator As New ldr
                   Dim host As New Form
                   host.Controls.Add(indicator)
                   host.Show()
                   ' Navy is set first so the check proves ColorChange stored a different colour
                   ' in Settings.Color, which the indicator then takes as its BackColor.
                   indicator.BackColor = Color.Navy
                   indicator.ColorChange()
                   Assert.NotEqual(Color.Navy, Settings.Color)
                   Assert.True(UI.WaitFor(Function() indicator.BackColor = Settings.Color))
                   ' The result is not asserted; the wait only lets Raise1 stop so that Think
                   ' turning it back on can be seen.
                   UI.WaitFor(Function() Not indicator.Raise1.Enabled)
                   indicator.Think()
                   Assert.True(indicator.Raise1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ResultCardAndDotsReact()
        UI.Run(Sub()
                   Dim host As New Form
                   Dim card As New Return_Computation
                   Dim dots As New ritawidinterface
                   host.Controls.Add(card)
                   host.Controls.Add(dots)
                   host.Show()
                   card.Title.Text = "Weather"
                   Assert.Equal("W", card.Lt.Text)
                   card.Title.Text = ""
                   Assert.Equal("", card.Lt.Text)
                   ' Setting Subtitle is expected to hide PictureBox3 and Label5 and leave Panel4
                   ' scrolling.
                   card.Subtitle.Text = "Sunny"
                   Assert.False(card.PictureBox3.Visible)
                   Assert.False(card.Label5.Visible)
                   Assert.True(card.Panel4.AutoScroll)

                   Dim top = dots.p1.Top
                   ' Active is expected to run first with Jump off; clicking a dot switches to
                   ' Jump and stops Active.
                   Assert.True(UI.WaitFor(Function() dots.Active.Enabled AndAlso Not dots.Jump.Enabled, 1000))
                   Assert.True(UI.WaitFor(Function() dots.p1.Top = top - 20, 1500))
                   Raise(dots.p2, "OnClick", EventArgs.Empty)
                   Assert.True(dots.Jump.Enabled)
                   Assert.False(dots.Active.Enabled)

                   ' Clicking StopB closes the form that hosts the card.
                   Raise(card.StopB, "OnClick", EventArgs.Empty)
                   Assert.True(host.IsDisposed)
               End Sub)
    End Sub
End Class
