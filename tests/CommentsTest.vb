Imports System.IO
Imports Xunit

Public Class CommentsTest
    Inherits ProgramTest

    ''' <summary>
    ''' A left double click at 300,300. The comment is placed from the last pointer move, not from
    ''' these coordinates.
    ''' </summary>
    Private ReadOnly DoubleClick As New MouseEventArgs(MouseButtons.Left, 2, 300, 300, 0)

    Private Function StartWithComments(ParamArray comments As String()) As Display
        Dim display = Start("a.png")
        For n = 0 To comments.Length - 1
            WriteComment("a.png", n, comments(n))
        Next
        ' Comments can be read or added only on a maximized window. SetWindowState gets round Mono
        ' not reading Maximized back.
        SetWindowState(display, FormWindowState.Maximized)
        Return display
    End Function

    <Fact>
    Public Sub DoubleClickOnTheMaximizedPictureAddsACommentAtThePointer()
        ' With 0.dll already present, the new comment is saved as 1.dll and the count reads 2.
        Dim display = StartWithComments("300,200;Beach")
        MovePointer(display, 120, 45)

        ' Yes confirms adding a comment, and "Birthday" is typed into the InputBox.
        Using prompts As New Prompts("Yes", "Birthday")
            Fire(display.PicBox, "OnMouseDoubleClick", DoubleClick)
        End Using

        Assert.Equal("120,45;Birthday", File.ReadAllText(Path.Combine(DataFolder, "Comments", "a.png", "1.dll")))
        Assert.Equal("2", display.CommLbl.Text)
    End Sub

    <Fact>
    Public Sub OnAWindowNotMaximizedCommentsOfferToMaximizeInstead()
        Dim display = StartWithComments()
        SetWindowState(display, FormWindowState.Normal)

        ' Declining to maximize must leave no comment written.
        Using prompts As New Prompts("No")
            Fire(display.PicBox, "OnMouseDoubleClick", DoubleClick)
            Assert.StartsWith("To Read or Add Comments the window needs to maximized !", Assert.Single(prompts.Shown))
        End Using
        Assert.Empty(CommentFiles("a.png"))
    End Sub

    <Fact>
    Public Sub AClickWithin20PixelsShowsTheBubbleAndTheButtonCyclesThroughComments()
        Dim display = StartWithComments("120,45;Birthday", "300,200;Beach")

        ' At 140,45 the pointer is 20 px off on x and no bubble shows. At 139,26 it is 19 px off
        ' on both axes and the bubble shows, although the straight-line distance is about 26.9. So
        ' each axis is checked on its own, not the distance.
        MovePointer(display, 140, 45)
        Fire(display.PicBox, "OnClick")
        Assert.False(display.CLbl.Visible)
        MovePointer(display, 139, 26)
        Fire(display.PicBox, "OnClick")
        Assert.True(display.CLbl.Visible)
        Assert.Equal("Birthday", display.CLbl.Text)
        ' The bubble is placed at the comment's own coordinates.
        Assert.Equal(New Point(120, 45), display.CLbl.Location)

        Dim shown As New List(Of String)
        ' With two comments, the first two clicks show both in some order, and the third comes
        ' back to the first.
        For clicks = 1 To 3
            Fire(display.CommLbl, "OnClick")
            shown.Add(display.CLbl.Text)
        Next
        Assert.Equal({"Beach", "Birthday"}, shown.Take(2).OrderBy(Function(text) text))
        Assert.Equal(shown(0), shown(2))
    End Sub

    <Fact>
    Public Sub EditAndDeleteWorkOnTheBubbleShown()
        Dim display = StartWithComments("120,4;Birthday", "120,45;Beach")
        ' With no bubble shown, both Edit and Delete only ask for a bubble to be clicked.
        Using prompts As New Prompts("OK", "OK")
            Fire(display.EditCBtn, "OnClick")
            Fire(display.DelCBtn, "OnClick")
            Assert.All(prompts.Shown, Sub(text) Assert.StartsWith("Please click on the comments bubble", text))
        End Using

        ' The pointer sits exactly on the first comment's point, so the click shows its bubble.
        MovePointer(display, 120, 4)
        Fire(display.PicBox, "OnClick")
        ' "Party" replaces the text, and OK answers the confirmation that follows.
        Using New Prompts("Party", "OK")
            Fire(display.EditCBtn, "OnClick")
        End Using
        ' The edit keeps the comment's coordinates and changes only its text.
        Assert.Equal({"120,4;Party", "120,45;Beach"}, CommentFiles("a.png").Select(Function(comment) File.ReadAllText(comment)).OrderBy(Function(text) text))

        ' The pointer has not moved, so this click shows the same bubble again before Delete.
        Fire(display.PicBox, "OnClick")
        Using New Prompts("OK")
            Fire(display.DelCBtn, "OnClick")
        End Using
        Assert.Equal("120,45;Beach", File.ReadAllText(Assert.Single(CommentFiles("a.png"))))
    End Sub
End Class
