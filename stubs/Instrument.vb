''' <summary>
''' Stand-in for the MIDI output device, which can't be had here. It makes no sound: each MIDI
''' message it would send while open is written as one line to standard output, "MIDI" and then
''' its bytes in hexadecimal.
''' </summary>
Public Class Instrument
    Public Shared ReadOnly GMInstrumentNames() As String = {
        "Acoustic Grand Piano", "Bright Acoustic Piano", "Electric Grand Piano", "Honky-tonk Piano",
        "Electric Piano 1", "Electric Piano 2", "Harpsichord", "Clavinet",
        "Celesta", "Glockenspiel", "Music Box", "Vibraphone", "Marimba", "Xylophone", "Tubular Bells", "Dulcimer",
        "Drawbar Organ", "Percussive Organ", "Rock Organ", "Church Organ", "Reed Organ", "Accordion", "Harmonica", "Tango Accordion",
        "Acoustic Guitar (nylon)", "Acoustic Guitar (steel)", "Electric Guitar (jazz)", "Electric Guitar (clean)",
        "Electric Guitar (muted)", "Overdriven Guitar", "Distortion Guitar", "Guitar Harmonics",
        "Acoustic Bass", "Electric Bass (finger)", "Electric Bass (pick)", "Fretless Bass",
        "Slap Bass 1", "Slap Bass 2", "Synth Bass 1", "Synth Bass 2",
        "Violin", "Viola", "Cello", "Contrabass", "Tremolo Strings", "Pizzicato Strings", "Orchestral Harp", "Timpani",
        "String Ensemble 1", "String Ensemble 2", "Synth Strings 1", "Synth Strings 2", "Choir Aahs", "Voice Oohs", "Synth Voice", "Orchestra Hit",
        "Trumpet", "Trombone", "Tuba", "Muted Trumpet", "French Horn", "Brass Section", "Synth Brass 1", "Synth Brass 2",
        "Soprano Sax", "Alto Sax", "Tenor Sax", "Baritone Sax", "Oboe", "English Horn", "Bassoon", "Clarinet",
        "Piccolo", "Flute", "Recorder", "Pan Flute", "Blown Bottle", "Shakuhachi", "Whistle", "Ocarina",
        "Lead 1 (square)", "Lead 2 (sawtooth)", "Lead 3 (calliope)", "Lead 4 (chiff)",
        "Lead 5 (charang)", "Lead 6 (voice)", "Lead 7 (fifths)", "Lead 8 (bass + lead)",
        "Pad 1 (new age)", "Pad 2 (warm)", "Pad 3 (polysynth)", "Pad 4 (choir)",
        "Pad 5 (bowed)", "Pad 6 (metallic)", "Pad 7 (halo)", "Pad 8 (sweep)",
        "FX 1 (rain)", "FX 2 (soundtrack)", "FX 3 (crystal)", "FX 4 (atmosphere)",
        "FX 5 (brightness)", "FX 6 (goblins)", "FX 7 (echoes)", "FX 8 (sci-fi)",
        "Sitar", "Banjo", "Shamisen", "Koto", "Kalimba", "Bagpipe", "Fiddle", "Shanai",
        "Tinkle Bell", "Agogo", "Steel Drums", "Woodblock", "Taiko Drum", "Melodic Tom", "Synth Drum", "Reverse Cymbal",
        "Guitar Fret Noise", "Breath Noise", "Seashore", "Bird Tweet", "Telephone Ring", "Helicopter", "Applause", "Gunshot"}

    Public OutputDeviceName As String = ""
    Public OutputChannel As Integer = 0
    Private _engaged As Boolean = False

    Public Shared Function OutDeviceNames() As String()
        ' This stub always gives this one fixed name, where the real device list would name the
        ' machine's MIDI outputs.
        Return New String() {"Stand-in MIDI Out"}
    End Function

    Public ReadOnly Property Engaged As Boolean
        Get
            Return _engaged
        End Get
    End Property

    Public Sub Open()
        _engaged = True
    End Sub

    Public Sub Close()
        _engaged = False
    End Sub

    Public WriteOnly Property PatchNumber As Integer
        Set(value As Integer)
            Send(&HC0, value)
        End Set
    End Property

    Public WriteOnly Property Volume As Integer
        Set(value As Integer)
            Send(&HB0, 7, value)
        End Set
    End Property

    Public Sub ChangePatchGM(Name As String)
        PatchNumber = Array.IndexOf(GMInstrumentNames, Name)
    End Sub

    Public Sub PlayNote(Note As Integer, Velocity As Integer)
        Send(&H90, Note, Velocity)
    End Sub

    Public Sub StopNote(Note As Integer, Velocity As Integer)
        Send(&H80, Note, Velocity)
    End Sub

    Public Sub AllSoundOff()
        Send(&HB0, 120, 0)
    End Sub

    ''' <summary>
    ''' The status byte carries the channel in its low four bits; each data byte keeps seven bits.
    ''' </summary>
    Private Sub Send(Status As Integer, ParamArray Data() As Integer)
        If Not _engaged Then Return
        Dim line As String = "MIDI " & (Status Or (OutputChannel And &HF)).ToString("X2")
        For Each b As Integer In Data
            line &= " " & (b And &H7F).ToString("X2")
        Next
        Console.WriteLine(line)
    End Sub
End Class
