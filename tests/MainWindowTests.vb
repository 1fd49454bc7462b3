''' <summary>
''' Loads the main window and checks what its loading builds: the window's tag, the rcu_file_tokens
''' and output_parameter_tokens tables (the latter's first row holding METHOD), the target data
''' set's table_list, and two list-view columns.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub LoadingTheMainWindowBuildsTheDataTablesAndLists()
        Dim main As statecui.initfm = MainForm()

        Assert.Equal("TheMainStateCUIWindow", main.Tag)
        With statecui.PublicFunctions.StateCUDataSet
            Assert.NotNull(.Tables("rcu_file_tokens"))
            Assert.Equal("METHOD", .Tables("output_parameter_tokens").Rows(0)(1))
        End With
        Assert.NotNull(statecui.PublicFunctions.StateCUTargetDataSet.Tables("table_list"))
        Assert.Equal(2, main.ListView1.Columns.Count)
    End Sub
End Class
