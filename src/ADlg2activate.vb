''' <summary>
''' Takes an activation key typed into keyT and passes it to ActivationHandler.ActivateKey while
''' cntL is shown. Each ActivationResult is then sent either to the success dialog, ADlg3success, or
''' to an error message. Cancelling closes this dialog and also DocWindow.
''' </summary>
Public Class ADlg2activate

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' keyT stays disabled during the synchronous ActivateKey call, and each of the four
        ' handled outcomes below turns it back on.
        keyT.Enabled = False
        ' Keys without this literal prefix are rejected here and never reach ActivationHandler.
        If keyT.Text.StartsWith("FSESTB-") Then
            cntL.Show()
            ' Refresh repaints the form so cntL is drawn before the blocking ActivateKey call
            ' holds the UI thread.
            Refresh()
            Dim res As ActivationResult = ActivationHandler.ActivateKey(keyT.Text)
            cntL.Hide()
            If res = ActivationResult.Success Then
                keyT.Enabled = True
                Me.Close()
                ' The success dialog's keyT is filled from ActivationHandler.ComputerLicenseKey
                ' after a successful activation, and the dialog is then shown with DocWindow as
                ' its owner.
                My.Forms.ADlg3success.keyT.Text = ActivationHandler.ComputerLicenseKey
                My.Forms.ADlg3success.Show(My.Forms.DocWindow)
            ElseIf res = ActivationResult.AlreadyUsedKey Then
                keyT.Enabled = True
                MsgBox("Activation key has already been used. Only one computer may be activated with a single activation key!", MsgBoxStyle.Critical, "Error")
            ElseIf res = ActivationResult.InternetError Then
                keyT.Enabled = True
                MsgBox("The program experienced internet connection errors while accessing the activation server. Please try again later.", MsgBoxStyle.Critical, "Error")
            ElseIf res = ActivationResult.InvalidKey Then
                keyT.Enabled = True
                MsgBox("Invalid activation key. Please try again.", MsgBoxStyle.Critical, "Error")
            End If
        Else
            keyT.Enabled = True
            MsgBox("Invalid activation key. Please try again.", MsgBoxStyle.Critical, "Error")

        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
        My.Forms.DocWindow.Close()
    End Sub

    Private Sub ADlg2activate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
