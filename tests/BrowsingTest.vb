Imports System.IO
Imports Xunit

Public Class BrowsingTest
    Inherits ProgramTest

    <Fact>
    Public Sub NextFromTheLastShowsTheFirstAndBackFromTheFirstShowsTheLast()
        Dim display = Start("a.png", "b.png", "c.png")
        ' The program browses in the listing order that PictureOrder reads, starting at order(0).
        Dim order = PictureOrder()

        ' Back from the first picture wraps to the last.
        Fire(display.BackLbl, "OnClick")
        Assert.Equal(order(2), ShownPicture(display))
        ' Next from the last picture wraps to the first.
        Fire(display.NextLbl, "OnClick")
        Assert.Equal(order(0), ShownPicture(display))
        Fire(display.NextLbl, "OnClick")
        Assert.Equal(order(1), ShownPicture(display))
    End Sub

    <Fact>
    Public Sub PlayAdvancesAPictureEachTickAndWrapsUntilPlayedAgain()
        Dim display = Start("a.png", "b.png", "c.png")
        Dim order = PictureOrder()
        Dim shown As New List(Of String)

        ' The first Play starts the show, the second stops it, and the third restarts it. The
        ' expected list traces this: two ticks give order(1) and order(2), the stopped tick leaves
        ' order(2), and the next two wrap to order(0) and order(1).
        Fire(display.PlayLbl, "OnClick")
        For ticks = 1 To 2
            Fire(display.SShow, "OnTick")
            shown.Add(ShownPicture(display))
        Next
        Fire(display.PlayLbl, "OnClick")
        Fire(display.SShow, "OnTick")
        shown.Add(ShownPicture(display))
        Fire(display.PlayLbl, "OnClick")
        For ticks = 1 To 2
            Fire(display.SShow, "OnTick")
            shown.Add(ShownPicture(display))
        Next

        Assert.Equal({order(1), order(2), order(2), order(0), order(1)}, shown)
        ' The slider counts seconds: a value of 3 sets a 3000 ms interval.
        display.SSI.Value = 3
        Assert.Equal(3000, display.SShow.Interval)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheShownPictureAndOnYesItsComments()
        Dim display = Start("a.png", "b.png", "c.png")
        Dim order = PictureOrder()
        Fire(display.BackLbl, "OnClick")
        ' Answering No to the delete prompt keeps the shown picture, which is still the last one.
        Using New Prompts("No")
            Fire(display.StopLbl, "OnClick")
        End Using
        Assert.Equal(order(2), ShownPicture(display))

        Fire(display.PlayLbl, "OnClick")
        ' One tick from the last picture wraps to order(0), which is given a comment before it is
        ' deleted.
        Fire(display.SShow, "OnTick")
        Dim picture = ShownPicture(display)
        WriteComment(picture, 0, "120,45;Birthday")

        ' Four prompts are expected, and the third asks about the picture's comments. A Yes there
        ' must remove that picture's whole comment folder.
        Using prompts As New Prompts("Yes", "OK", "Yes", "OK")
            Fire(display.StopLbl, "OnClick")
            Assert.Equal(4, prompts.Shown.Count)
            Assert.StartsWith("Do You Want To Delete Comments ?", prompts.Shown(2))
        End Using

        Assert.Equal(order.Where(Function(name) name <> picture), PictureOrder())
        Assert.False(Directory.Exists(Path.Combine(DataFolder, "Comments", picture)))
    End Sub

    <Fact>
    Public Sub OptionsTogglesItsPanelAndThePointerAtTheBottomShowsTheControls()
        Dim display = Start("a.png")

        ' The control panel appears only with the pointer at y 598 or lower on the picture, not at
        ' 597.
        MovePointer(display, 100, 597)
        Assert.False(display.GroupBox1.Visible)
        MovePointer(display, 100, 598)
        Assert.True(display.GroupBox1.Visible)
        Fire(display.SetLbl, "OnClick")
        Assert.True(display.GroupBox2.Visible)
        Fire(display.SetLbl, "OnClick")
        Assert.False(display.GroupBox2.Visible)

        ' The options panel is left open, yet moving the pointer away hides it along with the
        ' controls.
        Fire(display.SetLbl, "OnClick")
        MovePointer(display, 100, 597)
        Assert.False(display.GroupBox1.Visible)
        Assert.False(display.GroupBox2.Visible)
    End Sub
End Class
