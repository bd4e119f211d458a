''' <summary>
''' Edits the Score tab's title, author, time signature and speed on the UI thread, then checks each
''' change in the window title, the time-signature image, the play timer, the properties message and
''' the stored score properties.
''' </summary>
Public Class ScoreTests
    <Fact>
    Public Sub ScoreTabSetsTitleAuthorTimeSignatureAndSpeed()
        OnUI(Sub(doc)
                 doc.StitleT.Text = "Greensleeves"
                 Assert.Equal("Greensleeves - EasyTab Editor", doc.Text)
                 doc.SauthorT.Text = "Anon"
                 doc.timeSig34.Checked = True
                 Assert.NotNull(doc.TimeSig.BackgroundImage)
                 doc.PspeedN.Value = 60
                 Assert.Equal(250, doc.playTimer.Interval)
                 ' The reply is queued before the click, since the properties message comes up
                 ' during it.
                 Reply(DialogResult.OK)
                 Click(doc.SpropertiesB)
                 Assert.Contains("Title: Greensleeves", LastMessage)
                 Assert.Contains("Author: Anon", LastMessage)
                 Assert.Contains("Speed: 60", LastMessage)
                 Assert.Contains("Timesig: 34", LastMessage)
                 ' Time signature 00 stores "00" and leaves no image.
                 doc.timeSig00.Checked = True
                 Assert.Equal("00", FileHandler.ScoreProperties("timesig"))
                 Assert.Null(doc.TimeSig.BackgroundImage)
             End Sub)
    End Sub
End Class
