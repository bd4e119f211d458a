Public Class SettingsTests
    ''' <summary>
    ''' Runs inside the program's own domain once its message loop has started: the window is put at
    ''' a place, when there is one to put it at, and activation is cancelled, which closes it.
    ''' </summary>
    Private Class User
        Private Shared Place As Rectangle

        Public Shared Sub MovesAndCancels()
            Place = New Rectangle(150, 100, 800, 600)
            AddHandler Application.Idle, AddressOf Act
        End Sub

        Public Shared Sub Cancels()
            AddHandler Application.Idle, AddressOf Act
        End Sub

        Private Shared Sub Act(sender As Object, e As EventArgs)
            RemoveHandler Application.Idle, AddressOf Act
            Dim doc As DocWindow = Application.OpenForms.OfType(Of DocWindow).Single()
            AppDomain.CurrentDomain.SetData("opened at", New Rectangle(doc.Location, doc.Size))
            If Not Place.IsEmpty Then doc.Bounds = Place
            Application.OpenForms.OfType(Of ActivationDlg1).Single().Cancel_Button.PerformClick()
        End Sub
    End Class

    ''' <summary>
    ''' Starts the program as its own entry assembly with its own config file, as mono does, and
    ''' returns where its window opened.
    ''' </summary>
    Private Function StartProgram(user As CrossAppDomainDelegate) As Rectangle
        Dim program As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TablatureEditor.exe")
        Dim domain As AppDomain = AppDomain.CreateDomain("EasyTab", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = program & ".config"})
        Try
            domain.DoCallBack(user)
            domain.ExecuteAssembly(program)
            Return domain.GetData("opened at")
        Finally
            AppDomain.Unload(domain)
        End Try
    End Function

    <Fact>
    Public Sub TheWindowOpensWhereItWasClosed()
        StartProgram(AddressOf User.MovesAndCancels)
        Assert.Equal(New Rectangle(150, 100, 800, 600), StartProgram(AddressOf User.Cancels))
    End Sub
End Class
