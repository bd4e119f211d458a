''' <summary>
''' No key exists for this computer, so each test starts behind the activation check, with the
''' editor hidden; none of them writes a key.
''' </summary>
Public Class ActivationTests
    ''' <summary>
    ''' The key would be kept under the user's application data folder; each activation test ends by
    ''' checking that it is still absent, so a refused or failed activation must not leave a key
    ''' behind.
    ''' </summary>
    Private Shared ReadOnly KeyFile As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easytab\Data.ini"
    ''' <summary>
    ''' Shared fields initialise in textual order when the class is first used, so the licence
    ''' server thread is started before any test reads ServerPort.
    ''' </summary>
    Private Shared ReadOnly ServerPort As Integer = StartLicenceServer()
    Private Shared ReadOnly ServerLog As New IO.StringWriter()

    ''' <summary>
    ''' Binding to port 0 makes the system pick an unused loopback port; the listener stops at once,
    ''' so nothing listens there afterwards.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Starts the licence server stand-in in this process and points the program at it as its
    ''' proxy, as http_proxy does for the program's own start.
    ''' </summary>
    Private Shared Function StartLicenceServer() As Integer
        Dim port As Integer = FreePort()
        ' Background, so the server's endless request loop does not keep the test process alive
        ' after the last test.
        Dim server As New Threading.Thread(Sub() LicenceServer.LicenceServer.Main({port.ToString()})) With {.IsBackground = True}
        server.Start()
        ' Gives the thread time to reach listener.Start; a request sent earlier would find no
        ' listener and look like a connection error.
        Threading.Thread.Sleep(1000)
        Return port
    End Function

    ''' <summary>
    ''' Chooses "I have a product key" in ActivationDlg1, enters the key in ADlg2activate and gives
    ''' the message that answers it.
    ''' </summary>
    Private Shared Function ActivateWith(key As String, proxyPort As Integer) As String
        Dim answer As String = Nothing
        Dim console As IO.TextWriter = System.Console.Out
        ' ServerPort routes requests to the licence server, while a freshly freed port has no
        ' listener and so cannot connect.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & proxyPort)
        ' The server thread writes to this process's Console, so while this is set, each request
        ' URL it prints lands in ServerLog.
        System.Console.SetOut(ServerLog)
        Try
            OnUI(Sub(doc)
                     Dim forms = Global.TablatureEditor.My.MyProject.Forms
                     forms.ActivationDlg1.RadioButton1.Checked = True
                     Click(forms.ActivationDlg1.OK_Button)
                     forms.ADlg2activate.keyT.Text = key
                     ' Queued before the click, since OK_Button's handler blocks in the message
                     ' box until the harness timer answers it.
                     Reply(DialogResult.OK)
                     Click(forms.ADlg2activate.OK_Button)
                     Assert.True(forms.ADlg2activate.keyT.Enabled)
                     Assert.False(doc.TabControl1.Visible)
                     answer = LastMessage
                 End Sub)
        Finally
            ' Restored in Finally so that a failed assertion does not leave later output going
            ' into ServerLog.
            System.Console.SetOut(console)
        End Try
        Assert.False(IO.File.Exists(KeyFile))
        Return answer
    End Function

    <Fact>
    Public Sub KeyWithoutThePrefixIsRefusedWithoutAskingTheServer()
        ' Cleared so that requests logged by earlier tests are not counted here.
        ServerLog.GetStringBuilder().Clear()
        Assert.StartsWith("Invalid activation key", ActivateWith("ABCD-1234", ServerPort))
        ' An empty log shows that the key was refused before any request reached the server.
        Assert.Equal("", ServerLog.ToString())
    End Sub

    <Fact>
    Public Sub ServerRefusalShowsInvalidKeyAfterSendingProductComputerAndKey()
        ServerLog.GetStringBuilder().Clear()
        Assert.StartsWith("Invalid activation key", ActivateWith("FSESTB-1234-5678", ServerPort))
        Dim request As String = ServerLog.ToString()
        ' A proxied request carries its full URL with the query, so the product, machine name and
        ' key that were sent all appear in the logged line.
        Assert.Contains("product=easytab", request)
        Assert.Contains("pc=" & Environment.MachineName, request)
        Assert.Contains("key=FSESTB-1234-5678", request)
    End Sub

    <Fact>
    Public Sub UnreachableServerShowsTheInternetError()
        ' FreePort gives a port with no listener, so the request through that proxy cannot
        ' connect.
        Assert.StartsWith("The program experienced internet connection errors", ActivateWith("FSESTB-1234-5678", FreePort()))
    End Sub

    <Fact>
    Public Sub WrongKeyToReenterReturnsToTheFirstStep()
        OnUI(Sub(doc)
                 Dim forms = Global.TablatureEditor.My.MyProject.Forms
                 ' RadioButton3 takes the path through ADlg2retry; a refused key there shows its
                 ' message and returns to ActivationDlg1.
                 forms.ActivationDlg1.RadioButton3.Checked = True
                 Click(forms.ActivationDlg1.OK_Button)
                 forms.ADlg2retry.keyT.Text = "00FSESTB0123456789abcdef0123456789abcdef"
                 Reply(DialogResult.OK)
                 Click(forms.ADlg2retry.OK_Button)
                 Assert.StartsWith("The key you entered is not valid", LastMessage)
                 Assert.True(forms.ActivationDlg1.Visible)
                 Assert.False(doc.TabControl1.Visible)
             End Sub)
        Assert.False(IO.File.Exists(KeyFile))
    End Sub
End Class
