''' <summary>
''' Re-activates the software from a key typed into keyT. ActivationHandler checks the key against
''' this computer; a passing key is stored under ApplicationData, and the document window's tab
''' control and holder are then shown. A failing key sends the user back to ActivationDlg1.
''' </summary>
Public Class ADlg2retry

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'First check if key is valid for computer
        keyT.Enabled = False
        If ActivationHandler.CheckKeyForComputer(keyT.Text) Then
            'Save data (if possible)
            If Not IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Easytab") Then
                ' Directory does not exist
                IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Easytab")
            End If
            ' WriteAllText replaces any earlier Data.ini, so the file holds only the latest
            ' accepted key.
            IO.File.WriteAllText(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Easytab\Data.ini", keyT.Text)

            'Activate finishing dialog
            MsgBox("EasyTab successfully re-activated your copy of the software. Please keep this key somewhere safe anyway for future reference. Thank you for using EasyTab!", MsgBoxStyle.Information, "Success")
            DocWindow.TabControl1.Show()
            DocWindow.Holder.Show()
            keyT.Enabled = True
            Me.Close()

        Else
            'Go back to advanced dialog 1
            MsgBox("The key you entered is not valid or does not belong to this computer. For support, please contact BrimeVo at brimevo.example/support", MsgBoxStyle.Critical, "Failed")
            keyT.Enabled = True
            Me.Close()
            ' Opened after this dialog closes, with DocWindow as its owner.
            ActivationDlg1.Show(DocWindow)
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
        ' Cancelling closes DocWindow as well, not only this dialog.
        DocWindow.Close()
    End Sub

End Class
