''' <summary>
''' The accelerator pump's Properties (Form11): Dialog1 over the accelpump fields.
''' </summary>
Public Class Dialog4
    Inherits Dialog1

    Protected Overrides Function Fields() As String()
        Return New String() {Form1.accelpumpfilename, Form1.accelpumpVersion, Form1.accelpumpmodel, Form1.accelpumpdatatype, Form1.accelpumpnewdate, Form1.accelpumpsavedate, Form1.accelpumptitle, Form1.accelpumpcomment}
    End Function

    Protected Overrides Sub Store(ByVal title As String, ByVal comment As String)
        Form1.accelpumptitle = title
        Form1.accelpumpcomment = comment
        Form1.accelpumpSaveFlag = False
    End Sub

End Class
