' Starts and stops score playback through the shared DocWindow form. PlayScore opens its MIDI
' instrument if needed, applies the General MIDI patch named in cmbGM, locks the editing controls,
' and starts the timer from StartingNote at beat 0. StopPlayingScore stops the timer, silences and
' closes the instrument, and unlocks the same six controls.
Option Explicit On

Module MidiHandler
  Public Sub PlayScore(StartingNote As Integer)
    ' The device is opened only if it is not already open, with the first entry of DeviceNames as
    ' the output.
    With DocWindow.Inst
      If Not .Engaged Then
        .OutputDeviceName = DocWindow.DeviceNames(0)
        .OutputChannel = 0
        .Open()
        .PatchNumber = 0
        .Volume = 127
      End If
    End With
    DocWindow.Inst.ChangePatchGM(DocWindow.cmbGM.Text)
    DocWindow.Playing = True
    DocWindow.addNoteB.Enabled = False
    DocWindow.deleteModeB.Enabled = False
    DocWindow.PplayB.Enabled = False
    DocWindow.cmbGM.Enabled = False
    DocWindow.cmbDevices.Enabled = False
    DocWindow.PspeedN.Enabled = False
    DocWindow.CurrentNote = StartingNote
    DocWindow.CurrentBeat = 0
    DocWindow.playTimer.Start()
  End Sub

  Public Sub StopPlayingScore()
    DocWindow.playTimer.Stop()
    ' Sound is cut before Close, while the instrument is still engaged.
    DocWindow.Inst.AllSoundOff()
    DocWindow.Playing = False
    With DocWindow.Inst
      If .Engaged Then
        .Close()
      End If
    End With

    DocWindow.addNoteB.Enabled = True
    DocWindow.deleteModeB.Enabled = True
    DocWindow.PplayB.Enabled = True
    DocWindow.cmbGM.Enabled = True
    DocWindow.cmbDevices.Enabled = True
    DocWindow.PspeedN.Enabled = True
  End Sub
End Module
