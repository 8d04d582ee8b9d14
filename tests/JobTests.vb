Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class JobTests
    <Fact>
    Public Sub StartListsTheNamesOfNamesTxt()
        Console.WriteLine("STARTUP " & Application.StartupPath)
        IO.File.Delete(FilePath("Settings.txt"))
        Run({"Ann", "Ben"}, Sub()
                                Assert.True(Main.Visible)
                                Assert.Equal({"1 Ann", "2 Ben"}, Names())
                                Assert.Equal("#", Main.DataGridView1.Columns(0).HeaderText)
                            End Sub)
        Assert.Equal(3, IO.File.ReadAllLines(FilePath("Settings.txt")).Length)
    End Sub
End Class
