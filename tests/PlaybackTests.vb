''' <summary>
''' Plays short scores one timer tick at a time and checks the MIDI messages that Instrument writes
''' to standard output while its device is open. Play stops the play timer right after starting, so
''' ticks come only from its own OnTick calls, and it tags each message with the tick count at which
''' it was written. Both tests expect playback to end with All Sound Off and a closed device,
''' whether the score runs out of notes or Space stops it.
''' </summary>
Public Class PlaybackTests
    ''' <summary>
    ''' Plays the score while the stand-in device writes its MIDI messages, then gives each message
    ''' with the number of timer ticks that had passed when it was sent.
    ''' </summary>
    Private Shared Function Play(doc As DocWindow, ticks As Integer, Optional thenPress As Keys = Keys.None) As String()
        Dim sent As New List(Of String)
        Dim device As New IO.StringWriter()
        Dim console As IO.TextWriter = System.Console.Out
        Dim take = Sub(tick As Integer)
                       sent.AddRange(device.ToString().Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries).Select(Function(m) tick & ": " & m))
                       device.GetStringBuilder().Clear()
                   End Sub
        System.Console.SetOut(device)
        Try
            Click(doc.PplayB)
            ' If the timer kept running, its own ticks would come in as well and shift the counts.
            doc.playTimer.Stop()
            ' Messages sent while starting are tagged 0.
            take(0)
            For tick = 1 To ticks
                Raise(doc.playTimer, "OnTick", EventArgs.Empty)
                take(tick)
            Next
            If thenPress <> Keys.None Then Press(doc, thenPress)
            ' Messages caused by the key press carry the last tick count.
            take(ticks)
        Finally
            System.Console.SetOut(console)
        End Try
        Return sent.ToArray()
    End Function

    <Fact>
    Public Sub PlayStartsAndStopsEachNoteAtItsLengthThenCloses()
        OnUI(Sub(doc)
                 AddNotes(doc, 1)
                 doc.cmbGM.Text = "Acoustic Grand Piano"
                 doc.LquaverB.Checked = True
                 AddNotes(doc, 2)
                 ' The second patch message follows cmbGM, 00 for the piano, and the volume is
                 ' controller 7 at 7F. Note 1 sounds as 3C and note 2 as 3E, both at velocity 40:
                 ' the crotchet runs from tick 1 to 5 and the quaver from 5 to 7, and then B0 78
                 ' 00 silences the channel.
                 Assert.Equal({"0: MIDI C0 00", "0: MIDI B0 07 7F", "0: MIDI C0 00",
                               "1: MIDI 90 3C 40", "5: MIDI 80 3C 40", "5: MIDI 90 3E 40",
                               "7: MIDI 80 3E 40", "7: MIDI B0 78 00"}, Play(doc, 7))
                 Assert.False(doc.Inst.Engaged)
                 Assert.False(doc.Playing)
                 Assert.True(doc.PplayB.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub SpaceStopsPlaybackAndSilencesTheDevice()
        OnUI(Sub(doc)
                 AddNotes(doc, 1, 2)
                 doc.cmbGM.Text = "Harmonica"
                 ' Harmonica is entry 22 of GMInstrumentNames, which is 16 in hex. Space at tick 2
                 ' sends All Sound Off with no note off for note 1.
                 Assert.Equal({"0: MIDI C0 00", "0: MIDI B0 07 7F", "0: MIDI C0 16",
                               "1: MIDI 90 3C 40", "2: MIDI B0 78 00"}, Play(doc, 2, thenPress:=Keys.Space))
                 Assert.False(doc.Inst.Engaged)
                 Assert.False(doc.playTimer.Enabled)
             End Sub)
    End Sub
End Class
