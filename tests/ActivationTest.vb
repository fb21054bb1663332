Imports System.IO
Imports Memory_Box
Imports Xunit

Public Class ActivationTest
    Inherits ProgramTest

    <Fact>
    Public Sub ActivateShowsTheDrivesProductIdAndRefusesAnEmptyOrWrongCode()
        InsertDrive("4c530001abc")
        Dim display = Start("a.png")

        Fire(display.ActivateBtnM, "OnClick")
        Dim activate = Forms.ActivateForm
        Assert.True(activate.Visible)
        Assert.Equal("USB\VID_0781&PID_5567\4C530001ABC", activate.HSTB.Text)

        ' Two message boxes are expected: one for the empty code box and one for the wrong code.
        Using prompts As New Prompts("OK", "OK")
            Fire(activate.ActivateBtn, "OnClick")
            activate.ACTB.Text = "WRONG-CODE"
            Fire(activate.ActivateBtn, "OnClick")
            Assert.Equal("Please Enter an Activation Code", prompts.Shown(0))
            Assert.StartsWith("Wrong Activation Code", prompts.Shown(1))
        End Using
        ' A refused code must not be saved, so the program stays in demo mode.
        Assert.False(File.Exists(Path.Combine(DataFolder, "AC.dll")))
        Assert.True(Demo)
    End Sub

    <Fact>
    Public Sub WithNoDriveTheActivateFormSaysToInstallOnADriveAndCloses()
        Dim display = Start("a.png")
        Dim activate = Forms.ActivateForm

        Using prompts As New Prompts("OK")
            Fire(display.ActivateBtnM, "OnClick")
            ' A single shown text means the one "OK" answer was used and no unexpected prompt
            ' followed.
            Assert.Equal({"Please Install the program on a USB Drive then activate while your USB Drive is inserted"}, prompts.Shown)
        End Using
        Assert.False(activate.Visible)
    End Sub

    <Fact>
    Public Sub AWrongSavedCodeLeavesDemoModeWhichDeletesCommentsLeftFromAnEarlierRun()
        InsertDrive("4c530001abc")
        WriteComment("a.png", 0, "120,45;Birthday")
        ' The saved code is wrong for the inserted drive, so Load should fall back to demo mode
        ' and remove the earlier comment.
        File.WriteAllText(Path.Combine(DataFolder, "AC.dll"), "WRONG-CODE")

        Start("a.png")

        Assert.True(Demo)
        Assert.Empty(CommentFiles("a.png"))
    End Sub
End Class
