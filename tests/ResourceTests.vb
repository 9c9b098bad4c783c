''' <summary>
''' Checks that three string resources, including a font name, come back under their names with the
''' expected text.
''' </summary>
Public Class ResourceTests

    <Fact>
    Public Sub StringResourcesLoadUnderTheirNames()
        Assert.Equal("調整マップ", Global.ElveRix.My.Resources.adjmapform_title)
        Assert.Equal("Meiryo UI", Global.ElveRix.My.Resources.graph_title_fonttype)
        Assert.Equal("ファイルの保存が完了しました。", Global.ElveRix.My.Resources.savefile_Complete)
    End Sub

End Class
