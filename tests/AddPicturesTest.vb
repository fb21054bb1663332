Imports System.IO
Imports Xunit

Public Class AddPicturesTest
    Inherits ProgramTest

    <Fact>
    Public Sub PickedPicturesAreCopiedUnderTheirOwnNamesAndAnExistingNameIsRefused()
        Dim display = Start("a.png")
        Dim kept = File.ReadAllBytes(Path.Combine(PicturesFolder, "a.png"))
        Dim elsewhere = Directory.CreateDirectory(Path.Combine(UsbFolder, "elsewhere")).FullName
        ' The a.png here is a 32x32 picture, unlike the 64x48 one already kept, so the byte
        ' comparison at the end can tell them apart.
        For Each name In {"a.png", "b.png", "c.png"}
            Using picture As New Bitmap(32, 32)
                picture.Save(Path.Combine(elsewhere, name), Imaging.ImageFormat.Png)
            End Using
        Next

        ' The file dialog is answered as a user would: open the folder, then pick the files in it.
        Using prompts As New Prompts(elsewhere, """b.png"" ""c.png""")
            Fire(display.AddLbl, "OnClick")
            ' The first answer types the folder into the dialog's file name box and opens it, and
            ' the second picks both files. Exactly two prompts means nothing else was asked.
            Assert.Equal(2, prompts.Shown.Count)
        End Using

        Assert.True(File.Exists(Path.Combine(PicturesFolder, "b.png")))
        Assert.True(File.Exists(Path.Combine(PicturesFolder, "c.png")))
        ' The last picture picked is the one shown after adding.
        Assert.Equal("c.png", ShownPicture(display))
        ' A set is used because the listing order of the three pictures is not assumed; three Next
        ' clicks must still reach each of them.
        Dim reached As New HashSet(Of String)
        For clicks = 1 To 3
            Fire(display.NextLbl, "OnClick")
            reached.Add(ShownPicture(display))
        Next
        Assert.Equal({"a.png", "b.png", "c.png"}, reached.OrderBy(Function(name) name))

        ' Picking a.png again must raise the "already exists" message, answered OK.
        Using prompts As New Prompts(elsewhere, "a.png", "OK")
            Fire(display.AddLbl, "OnClick")
            Assert.Equal("File Name Already Exists, Please rename the file and try again", prompts.Shown.Last())
        End Using
        ' The kept a.png must be unchanged, not overwritten by the picked copy.
        Assert.Equal(kept, File.ReadAllBytes(Path.Combine(PicturesFolder, "a.png")))
    End Sub
End Class
