''' <summary>
''' Confirms a successful activation: OK shows the document window's tab control and holder, and the
''' copy button puts ActivationHandler.ComputerLicenseKey on the clipboard.
''' </summary>
Public Class ADlg3success

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        DocWindow.TabControl1.Show()
        DocWindow.Holder.Show()
    End Sub

    Private Sub copyToClip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyToClip.Click
        ' Copied as plain text, so it can be pasted into any editor.
        My.Computer.Clipboard.SetText(ActivationHandler.ComputerLicenseKey, TextDataFormat.Text)
        MsgBox("Succesfully copied key to clipboard. Please paste it somewhere safe now!")
    End Sub
End Class
