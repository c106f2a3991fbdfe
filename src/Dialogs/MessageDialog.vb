Namespace Dialogs
Module MessageDialog

    ''' <summary>
    ''' An OK/Cancel question with the given button captions; Enter confirms, Escape cancels.
    ''' </summary>
    Public Function ShowConfirmDialog(ByVal caption As String, ByVal message As String, ByVal okText As String, ByVal cancelText As String, ByVal owner As IWin32Window) As DialogResult
        ' Using disposes the form and its three controls when the method returns. A form shown
        ' with ShowDialog is not disposed just by closing it.
        Using dialog As New Form, textLabel As New Label, okButton As New Button, cancelButton As New Button
            dialog.Text = caption
            dialog.FormBorderStyle = FormBorderStyle.FixedDialog
            dialog.StartPosition = FormStartPosition.CenterParent
            dialog.MinimizeBox = False
            dialog.MaximizeBox = False
            dialog.ShowInTaskbar = False
            dialog.ClientSize = New Size(360, 120)
            textLabel.Text = message
            textLabel.SetBounds(12, 12, 336, 60)
            okButton.Text = okText
            okButton.DialogResult = DialogResult.OK
            ' The two 84-pixel buttons sit at the right with an 8-pixel gap. Cancel ends at 348,
            ' matching the label's right edge at 12 + 336.
            okButton.SetBounds(172, 82, 84, 26)
            cancelButton.Text = cancelText
            cancelButton.DialogResult = DialogResult.Cancel
            cancelButton.SetBounds(264, 82, 84, 26)
            dialog.Controls.AddRange(New Control() {textLabel, okButton, cancelButton})
            dialog.AcceptButton = okButton
            dialog.CancelButton = cancelButton
            ' Returns OK or Cancel from the button pressed. Closing the window from the title bar
            ' also gives Cancel.
            Return dialog.ShowDialog(owner)
        End Using
    End Function

End Module
End Namespace
