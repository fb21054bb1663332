Imports System.IO
Imports Xunit

Public Class StartTest
    Inherits ProgramTest

    <Fact>
    Public Sub LoadLaysOutTheFoldersAndShowsTheFirstPicture()
        Dim display = Start("a.png", "b.png")

        ' Load must create the comments folder and both data files even on a first run.
        Assert.True(Directory.Exists(Path.Combine(DataFolder, "Comments")))
        Assert.True(File.Exists(Path.Combine(DataFolder, "List.dll")))
        Assert.True(File.Exists(Path.Combine(DataFolder, "Settings.dll")))
        Assert.Equal(PictureOrder()(0), ShownPicture(display))
        ' A loaded picture is stretched to the box and keeps the 64x48 size that Start drew.
        Assert.Equal(PictureBoxSizeMode.StretchImage, display.PicBox.SizeMode)
        Assert.Equal(New Size(64, 48), display.PicBox.Image.Size)
    End Sub

    <Fact>
    Public Sub WithNoPicturesTheLogoIsShownCentred()
        ' With no pictures to list, the box keeps its initial logo and centres it instead of
        ' stretching it.
        Dim display = Start()

        Assert.Same(display.PicBox.InitialImage, display.PicBox.Image)
        Assert.Equal(PictureBoxSizeMode.CenterImage, display.PicBox.SizeMode)
    End Sub
End Class
