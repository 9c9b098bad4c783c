''' <summary>
''' The modeless progress window of readdata, readword and writedata (through its default
''' instance). Label1 shows the percent, Label2 the operation; their loops test DialogResult for
''' Abort between blocks.
''' </summary>
Public Class ProgDialog

    Private Sub AbortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbortButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
    End Sub

End Class
