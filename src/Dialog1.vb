''' <summary>
''' File > Property: the open map's file details, with its title and comment to edit (one line
''' each, as the .mmm file keeps them).
''' </summary>
Public Class Dialog1

    ''' <summary>
    ''' File name, version, model, data type, created and saved dates, title, comment.
    ''' </summary>
    Protected Overridable Function Fields() As String()
        Return New String() {Form1.filename, Form1.version, Form1.model, CStr(Form1.DATATYPE_CONST(Form1.datatype)), Form1.newdate, Form1.savedate, Form1.title, Form1.comment}
    End Function

    ''' <summary>
    ''' Keeps a changed title and comment, and marks the map unsaved.
    ''' </summary>
    Protected Overridable Sub Store(ByVal title As String, ByVal comment As String)
        Form1.title = title
        Form1.comment = comment
        Form1.TitleToolStripStatusLabel.Text = title
        Form1.CommentToolStripStatusLabel.Text = comment
        Form1.adjtableSaveFlag = False
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim f As String() = Fields()
        FileNameLabel.Text = f(0)
        VersionLabel.Text = f(1)
        ModelLabel.Text = f(2)
        TypeLabel.Text = f(3)
        NewDateLabel.Text = f(4)
        SaveDateLabel.Text = f(5)
        TitleTextBox.Text = f(6)
        CommentTextBox.Text = f(7)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim f As String() = Fields()
        If TitleTextBox.Text <> f(6) Or CommentTextBox.Text <> f(7) Then
            Store(TitleTextBox.Text, CommentTextBox.Text)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
