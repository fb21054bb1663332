Imports Xunit

Public Class ClosingTest
    Inherits ProgramTest

    <Fact>
    Public Sub ClosingInDemoModeDeletesEveryPicturesCommentsAndKeepsTheirFolders()
        Dim display = Start("a.png", "b.png")
        For Each picture In {"a.png", "b.png"}
            WriteComment(picture, 0, "10,20;hello")
        Next

        ' In demo mode, closing offers activation, and a No answer must still clear the comments.
        Using prompts As New Prompts("No")
            display.Close()
            Assert.Equal({"Dear Customer, Do You Want To Activate Picture Tags for $1 ?"}, prompts.Shown)
        End Using

        For Each picture In {"a.png", "b.png"}
            ' CommentFiles lists each picture's folder, which would fail if the folder were gone,
            ' so this also checks that the folders are kept.
            Assert.Empty(CommentFiles(picture))
        Next
    End Sub
End Class
