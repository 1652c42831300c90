''' <summary>
''' Shows a hint text in a dialog. OK closes it with DialogResult.OK only when the don't-show-again
''' box is ticked, otherwise with Cancel.
''' </summary>
Public Class DialogHint
    Sub New(ByVal Hint As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        LabelHint.Text = Hint

    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        If CheckBoxDontShowHintAgain.Checked = True Then
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Cancel
        End If


    End Sub
End Class
