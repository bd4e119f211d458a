' Models a score note as a value from 1 to 12 with a length and a sharp or flat alteration, and
' converts it to beat counts, note images, guitar tab pairs, harmonica hole text and MIDI note
' numbers. ParseHarmonicaValue goes the other way, building a crotchet NoteEntry from hole text,
' and the NoteEntry constructor folds some alterations into the neighbouring natural value. Both
' harmonica directions use a leading - for a draw and a trailing ' for a bend, so "-4'" parses to
' 2 flat and GetHarmonicaHole turns 2 flat back into "-4'". Each converter has a fallback for
' unknown values.
Option Explicit On

Public Structure NoteEntry
  Public Enum NoteLengths
    Semiquaver
    Quaver
    Crotchet
    Half
    Whole
  End Enum

  Enum NoteAlterations
    Sharp = 1
    Flat = -1
    Natural = 0
  End Enum

  ''' <summary>
  ''' Holds the Integer passed to the constructor. A NoteEntry returned as Nothing by
  ''' ParseHarmonicaValue leaves it Nothing rather than 0.
  ''' </summary>
  Public Property Value As Object
  Public Property Length As NoteLengths
  Public Property Alteration As NoteAlterations

  Public Sub New(ByVal NoteValue As Integer, ByVal NoteLength As NoteLengths, Optional ByVal Alterations As NoteAlterations = NoteAlterations.Natural)
    Value = NoteValue
    Length = NoteLength
    Alteration = Alterations

    ' Values 3 and 4, 7 and 8, and 10 and 11 sit one semitone apart (64/65, 71/72 and 76/77 in
    ' NoteToMidiValue), so an alteration across that gap is stored as the neighbouring natural
    ' value: 4 flat becomes 3 and 3 sharp becomes 4. Every other alteration is kept as given.
    If Value = 4 And Alteration = NoteAlterations.Flat Then
      'cannot flat a 4, 4's always been rendered as an E, but B flat does actually exist for example (and 3 sharp is actually an E#)
      Value = 3
      Alteration = NoteAlterations.Natural
    End If

    If Value = 8 And Alteration = NoteAlterations.Flat Then
      Value = 7
      Alteration = NoteAlterations.Natural
    End If

    If Value = 11 And Alteration = NoteAlterations.Flat Then
      Value = 10
      Alteration = NoteAlterations.Natural
    End If

    If Value = 3 And Alteration = NoteAlterations.Sharp Then
      Value = 4
      Alteration = NoteAlterations.Natural
    End If

    If Value = 7 And Alteration = NoteAlterations.Sharp Then
      Value = 8
      Alteration = NoteAlterations.Natural
    End If

    If Value = 10 And Alteration = NoteAlterations.Sharp Then
      Value = 11
      Alteration = NoteAlterations.Natural
    End If

  End Sub

  ''' <summary>
  ''' Returns the length in beats as text, with a crotchet as one beat and each step doubling or
  ''' halving it. A value outside the enum gives "0".
  ''' </summary>
  Public Shared Function NoteToBeat(Notelength As NoteLengths) As String
    If Notelength = NoteLengths.Semiquaver Then Return "0.25"
    If Notelength = NoteLengths.Quaver Then Return "0.5"
    If Notelength = NoteLengths.Crotchet Then Return "1"
    If Notelength = NoteLengths.Half Then Return "2"
    If Notelength = NoteLengths.Whole Then Return "4"
    Return "0"
  End Function



End Structure


Module MusicHandler
  Public Notes As New List(Of NoteEntry)
  Public UnbarredBeats As Double = 0

  ''' <summary>
  ''' Maps each length to its resource image, falling back to the crotchet image for a value outside
  ''' the enum.
  ''' </summary>
  Public Function GetNoteImage(Length As NoteEntry.NoteLengths) As Image

    If Length = NoteEntry.NoteLengths.Semiquaver Then Return My.Resources.Resources.N_semiquaver
    If Length = NoteEntry.NoteLengths.Quaver Then Return My.Resources.Resources.N_quaver
    If Length = NoteEntry.NoteLengths.Crotchet Then Return My.Resources.Resources.N_crotchet
    If Length = NoteEntry.NoteLengths.Half Then Return My.Resources.Resources.N_half
    If Length = NoteEntry.NoteLengths.Whole Then Return My.Resources.Resources.N_whole
    Return My.Resources.Resources.N_crotchet
  End Function

  ''' <summary>
  ''' Returns a {string, fret} pair, and the alteration moves the fret by one. Values outside 1 to
  ''' 12 give {1, 0}. Sharp simply adds one, with no rollover to the next string.
  ''' </summary>
  Public Function GetGuitarTabDetail(NoteValue As Integer, Optional NoteAlteration As NoteEntry.NoteAlterations = NoteEntry.NoteAlterations.Natural) As Integer()
    Dim ret(1) As Integer

    If NoteValue = 1 Then
      ret = New Integer() {2, 3}
    ElseIf NoteValue = 2 Then
      ret = New Integer() {3, 0}
    ElseIf NoteValue = 3 Then
      ret = New Integer() {3, 2}
    ElseIf NoteValue = 4 Then
      ret = New Integer() {3, 3}
    ElseIf NoteValue = 5 Then
      ret = New Integer() {4, 0}
    ElseIf NoteValue = 6 Then
      ret = New Integer() {4, 2}
    ElseIf NoteValue = 7 Then
      ret = New Integer() {5, 0}
    ElseIf NoteValue = 8 Then
      ret = New Integer() {5, 1}
    ElseIf NoteValue = 9 Then
      ret = New Integer() {5, 3}
    ElseIf NoteValue = 10 Then
      ret = New Integer() {6, 0}
    ElseIf NoteValue = 11 Then
      ret = New Integer() {6, 1}
    ElseIf NoteValue = 12 Then
      ret = New Integer() {6, 3}
    Else
      ret = New Integer() {1, 0}
    End If

    If NoteAlteration = NoteEntry.NoteAlterations.Sharp Then
      ret(1) += 1

    End If
    ' A flat on an open fret rolls back to the previous string: the new fret is 3 when that string
    ' is 4 and 4 otherwise. Value 7 flat turns {5, 0} into {4, 3}, and value 5 flat turns {4, 0}
    ' into {3, 4}.
    If NoteAlteration = NoteEntry.NoteAlterations.Flat Then
      ret(1) -= 1
      If ret(1) = -1 Then
        ret(0) -= 1
        If ret(0) = 4 Then
          ret(1) = 3
        Else
          ret(1) = 4
        End If
      End If
    End If
    Return ret
  End Function

  ''' <summary>
  ''' Returns hole text with - for a draw and ' for a bend, as ParseHarmonicaValue reads it. "_"
  ''' marks an altered note given no hole, and unknown values give "0". Altered pairs are tested
  ''' first, so 1 sharp and 2 flat both give "-4'".
  ''' </summary>
  Public Function GetHarmonicaHole(NoteValue As Integer, Optional NoteAlteration As NoteEntry.NoteAlterations = NoteEntry.NoteAlterations.Natural) As String
    If NoteAlteration = NoteEntry.NoteAlterations.Flat And (NoteValue = 1) Then Return "-3" 'g flat
    If (NoteAlteration = NoteEntry.NoteAlterations.Sharp And NoteValue = 1) Or (NoteAlteration = NoteEntry.NoteAlterations.Flat And NoteValue = 2) Then Return "-4'" 'g#/a flat
    If (NoteAlteration = NoteEntry.NoteAlterations.Sharp And NoteValue = 2) Or (NoteAlteration = NoteEntry.NoteAlterations.Flat And NoteValue = 3) Then Return "_" 'a
    If (NoteAlteration = NoteEntry.NoteAlterations.Sharp And NoteValue = 4) Or (NoteAlteration = NoteEntry.NoteAlterations.Flat And NoteValue = 5) Then Return "_" 'b flat
    If (NoteAlteration = NoteEntry.NoteAlterations.Sharp And NoteValue = 5) Or (NoteAlteration = NoteEntry.NoteAlterations.Flat And NoteValue = 6) Then Return "-6'" 'b
    If (NoteAlteration = NoteEntry.NoteAlterations.Sharp And NoteValue = 6) Or (NoteAlteration = NoteEntry.NoteAlterations.Flat And NoteValue = 7) Then Return "_" ' c flat
    If (NoteAlteration = NoteEntry.NoteAlterations.Sharp And NoteValue = 8) Or (NoteAlteration = NoteEntry.NoteAlterations.Flat And NoteValue = 9) Then Return "_" 'd flat
    If (NoteAlteration = NoteEntry.NoteAlterations.Sharp And NoteValue = 9) Or (NoteAlteration = NoteEntry.NoteAlterations.Flat And NoteValue = 10) Then Return "8'" 'd#/e flat
    If (NoteAlteration = NoteEntry.NoteAlterations.Sharp And NoteValue = 11) Or (NoteAlteration = NoteEntry.NoteAlterations.Flat And NoteValue = 12) Then Return "9'" 'e

    ' An alteration not matched above, such as 12 sharp or 3 sharp, falls through to here and gets
    ' the natural hole.
    If NoteValue = 1 Then Return "4"
    If NoteValue = 2 Then Return "-4"
    If NoteValue = 3 Then Return "5"
    If NoteValue = 4 Then Return "-5"
    If NoteValue = 5 Then Return "6"
    If NoteValue = 6 Then Return "-6"
    If NoteValue = 7 Then Return "-7"
    If NoteValue = 8 Then Return "7"
    If NoteValue = 9 Then Return "-8"
    If NoteValue = 10 Then Return "8"
    If NoteValue = 11 Then Return "-9"
    If NoteValue = 12 Then Return "9"
    Return "0"
  End Function

  ''' <summary>
  ''' Maps the twelve values onto MIDI notes from 60 upward, with semitone steps only at 64/65,
  ''' 71/72 and 76/77. No alteration is applied, and any other value gives 48.
  ''' </summary>
  Public Function NoteToMidiValue(ByVal Notevalue As Integer) As Integer
    If Notevalue = 1 Then Return 60
    If Notevalue = 2 Then Return 62
    If Notevalue = 3 Then Return 64
    If Notevalue = 4 Then Return 65
    If Notevalue = 5 Then Return 67
    If Notevalue = 6 Then Return 69
    If Notevalue = 7 Then Return 71
    If Notevalue = 8 Then Return 72
    If Notevalue = 9 Then Return 74
    If Notevalue = 10 Then Return 76
    If Notevalue = 11 Then Return 77
    If Notevalue = 12 Then Return 79

    Return 48
  End Function

  Public Function ParseHarmonicaValue(ByVal Val As String) As NoteEntry
    ' Lower-casing lets "B4" and "D4" match the b and d tests, and trimming drops surrounding
    ' spaces before the length checks.
    Dim tVal As String = Val.ToLower.Trim
    Dim valNumb As String = ""
    Dim draw As Boolean = False
    Dim bend As Boolean = False
    Dim noteV As Integer = 0
    Dim noteA As NoteEntry.NoteAlterations = NoteEntry.NoteAlterations.Natural
    ' And binds tighter than Or, so a plain hole number, with or without a ' bend, takes this
    ' branch at any length unless it starts with -, which marks a draw. The lettered forms must be
    ' 2 or 3 characters long.
    If (tVal.Contains("b") Or tVal.Contains("+")) And (tVal.Length = 2 Or tVal.Length = 3) Or IsNumeric(tVal.TrimEnd("'")) And Not tVal.StartsWith("-") Then
      For Each chr As String In tVal
        If IsNumeric(chr) Then
          valNumb = valNumb & chr
        End If
      Next
      If tVal.Contains("'") Then bend = True
      ' b, + and plain numbers are blow notes, while d and - mark a draw. The mapping below
      ' depends on this flag.
      draw = False
    ElseIf (tVal.Contains("d") Or tVal.Contains("-")) And (tVal.Length = 2 Or tVal.Length = 3) Then
      For Each chr As String In tVal
        If IsNumeric(chr) Then
          valNumb = valNumb & chr
        End If
      Next
      If tVal.Contains("'") Then bend = True
      draw = True
    Else
      ' Returning Nothing from a Structure function yields a default NoteEntry, with Value
      ' Nothing, a Semiquaver length and a Natural alteration, so callers detect rejection by
      ' checking Value.
      Return Nothing
    End If
    ' A lettered form with no hole number, such as the word "bed", is no note either.
    If valNumb = "" Then Return Nothing


    ' "d4" gives 2 and "-4'" gives 2 flat. The ' is read as a flat only for holes 4 and 6 here and
    ' holes 8 and 9 below.
    If draw Then
      If valNumb = 4 Then
        noteV = 2
        If bend Then noteA = NoteEntry.NoteAlterations.Flat
      ElseIf valNumb = 5 Then
        noteV = 4
      ElseIf valNumb = 6 Then
        noteV = 6
        If bend Then noteA = NoteEntry.NoteAlterations.Flat
      ElseIf valNumb = 7 Then
        noteV = 7
      ElseIf valNumb = 8 Then
        noteV = 9
      ElseIf valNumb = 9 Then
        noteV = 11
      End If
    Else
      If valNumb = 4 Then
        noteV = 1
      ElseIf valNumb = 5 Then
        noteV = 3
      ElseIf valNumb = 6 Then
        noteV = 5
      ElseIf valNumb = 7 Then
        noteV = 8
      ElseIf valNumb = 8 Then
        noteV = 10
        If bend Then noteA = NoteEntry.NoteAlterations.Flat
      ElseIf valNumb = 9 Then
        noteV = 12
        If bend Then noteA = NoteEntry.NoteAlterations.Flat
      End If
    End If

    ' Every parsed note is a crotchet. A hole number outside 4 to 9, such as "b10", leaves noteV
    ' at 0 and still returns a note with value 0.
    Return New NoteEntry(noteV, NoteEntry.NoteLengths.Crotchet, noteA)


  End Function

End Module
