''' <summary>
''' Checks that the shared main form is visible with its title, and that its first tree node is
''' keyed Dir0 and shows the database root name.
''' </summary>
<Collection("Program")>
Public Class StartTests
    <Fact>
    Public Sub ProgramStartsWithTheTreeFromTheDatabase()
        Dim f = AppSession.MainForm
        Run(Sub()
                Assert.True(f.Visible)
                Assert.Equal("Easy Access", f.Text)
                Assert.Equal("Dir0", f.trvMain.Nodes(0).Name)
                Assert.Equal(braleLix.modDatabase.rootName, f.trvMain.Nodes(0).Text)
            End Sub)
    End Sub
End Class
