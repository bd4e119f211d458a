''' <summary>
''' Turns the radio-button choice, read through SelOption, into the next activation step. That step
''' opens ADlg2activate or ADlg2retry over DocWindow, or offers to open the purchase page in the
''' default browser. Only the two dialog choices close this form with an OK result. The purchase
''' path leaves the form open, and Cancel closes it along with DocWindow.
''' </summary>
Public Class ActivationDlg1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If SelOption = Opt.HaveKeyAndNeedActivation Then
            My.Forms.ADlg2activate.Show(My.Forms.DocWindow)
        ElseIf SelOption = Opt.HaveActivationAndNeedResave Then
            My.Forms.ADlg2retry.Show(My.Forms.DocWindow)
        ElseIf SelOption = Opt.NeedPurchase Then
            Dim rslt As MsgBoxResult = MsgBox("EasyTab will now take you to the purchase page on vendor.example", MsgBoxStyle.OkCancel, "Purchase Easytab")
            If rslt = MsgBoxResult.Ok Then
                ' Passing a URL to Process.Start opens it with the system's default handler.
                System.Diagnostics.Process.Start("http://vendor.example/products/easytab.php#buy")
            End If
            ' Leaving here skips setting OK and closing, so this dialog stays open after the
            ' purchase prompt.
            Exit Sub
        Else
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
        My.Forms.DocWindow.Close()
    End Sub

    Public ReadOnly Property SelOption() As Opt
        Get
            If RadioButton1.Checked = True Then Return Opt.HaveKeyAndNeedActivation
            If RadioButton2.Checked = True Then Return Opt.NeedPurchase
            ' Whenever neither RadioButton1 nor RadioButton2 is checked, the result is
            ' HaveActivationAndNeedResave.
            Return Opt.HaveActivationAndNeedResave
        End Get
    End Property

End Class

Public Enum Opt
    HaveKeyAndNeedActivation
    NeedPurchase
    HaveActivationAndNeedResave
End Enum
