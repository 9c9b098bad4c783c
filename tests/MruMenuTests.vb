Imports ElveRix.BrariLio

Public Class MruMenuTests

    ''' <summary>
    ''' Reads the entries in menu order by their Tag, skipping any item that has no Tag.
    ''' </summary>
    Private Shared Function Paths(ByVal menu As ToolStripMenuItem) As String()
        Return menu.DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(i) i.Tag IsNot Nothing).Select(Function(i) CStr(i.Tag)).ToArray()
    End Function

    <Fact>
    Public Sub NewestFirstNoDoublesAndSaveReadsBack()
        Dim file As String = IO.Path.GetTempFileName()
        Dim menu As New ToolStripMenuItem()
        Dim mru As New MRUMenu(menu, New Form())
        mru.FileName = file
        ' Validate is turned off because these entries name files that do not exist.
        mru.Validate = False
        mru.AddItem("a.mmm")
        mru.AddItem("b.mmm")
        Assert.Equal(New String() {"b.mmm", "a.mmm"}, Paths(menu))
        ' Adding a.mmm again moves it to the top instead of adding a second entry.
        mru.AddItem("a.mmm")
        Assert.Equal(New String() {"a.mmm", "b.mmm"}, Paths(menu))
        mru.Save()

        Dim menu2 As New ToolStripMenuItem()
        Dim mru2 As New MRUMenu(menu2, New Form())
        mru2.FileName = file
        mru2.Validate = False
        ' A second menu loading the same file must show the same order.
        mru2.Load()
        Assert.Equal(New String() {"a.mmm", "b.mmm"}, Paths(menu2))
    End Sub

    <Fact>
    Public Sub SaveStoresAPathUnderTheProgramRelativelyAndReportsALockedFile()
        Dim file As String = IO.Path.GetTempFileName()
        Dim mru As New MRUMenu(New ToolStripMenuItem(), New Form())
        mru.FileName = file
        mru.StoreRelativePaths = True
        ' A path under the program's directory is saved relative, so the file holds maps\a.mmm
        ' followed by its closing quote.
        mru.AddItem(Global.ElveRix.My.MyProject.Application.Info.DirectoryPath & "\maps\a.mmm")
        mru.Save()
        Assert.Contains("maps\a.mmm""", IO.File.ReadAllText(file))

        Dim errors As New List(Of MRUMenu.MruException.MruErrorType)
        AddHandler mru.MruError, Sub(ex) errors.Add(ex.ErrorType)
        ' Holding the file open with FileShare.None blocks the save, which must raise exactly one
        ' MruError of type NoSave rather than throw.
        Using IO.File.Open(file, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
            mru.Save()
        End Using
        Assert.Equal(MRUMenu.MruException.MruErrorType.NoSave, Assert.Single(errors))
    End Sub

End Class
