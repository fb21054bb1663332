''' <summary>
''' Runs a picture viewer form that copies picked pictures into the PicD folder, browses them by the
''' Curser position over FilesList, plays them as a timed slideshow, removes them, and pins text
''' comments to mouse positions on a picture. Most handlers refresh Index with ReadIndex before
''' using Curser, and call ReadComments around each read of CommentBox. MouseMove stores Xcoord and
''' Ycoord, which the click and double-click handlers then use to find or place a comment. Each
''' comment record is text shaped "x,y;text", written by Box and split apart by the click handlers.
''' In Demo mode, the files in each ComD subfolder are deleted on load and again on close.
''' </summary>
Public Class Display

    Private Sub SSI_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSI.ValueChanged
        ' SSI is read in seconds and the timer interval is in milliseconds, so a value of 3 makes
        ' SShow tick every 3000 ms.
        SShow.Interval = SSI.Value * 1000
    End Sub

    ''' <summary>
    ''' Copies each picked file into PicD under its own file name and shows the last one copied.
    ''' </summary>
    Private Sub AddLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddLbl.Click
        AddLbl.BackColor = Color.DarkGray
        ' This test uses Index from an earlier read, before the refresh on the next line.
        If Index > 1 Then
            PicBox.SizeMode = PictureBoxSizeMode.StretchImage
        End If
        Index = ReadIndex()
        If PickFiles.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each obj In PickFiles.FileNames
                Try
                    ' FName keeps the leading directory separator, so "C:\pics\a.jpg" gives "\a.jpg"
                    ' (and "/pics/a.jpg" gives "/a.jpg" under Mono), and PicD & FName joins without
                    ' adding a separator. If the path has no separator, Remove throws, and FName keeps
                    ' its earlier value.
                    FName = obj.ToString.Remove(0, obj.ToString.LastIndexOf(IO.Path.DirectorySeparatorChar))
                Catch ex As Exception
                End Try
                Try
                    ' File.Copy without overwrite throws when the target exists, and the catch
                    ' reports that as a name clash; any other copy failure shows the same message.
                    System.IO.File.Copy(obj.ToString, PicD & FName)
                    Index = ReadIndex()
                    ' After a multi-select, the picture left on screen is the last file copied.
                    PicBox.ImageLocation = PicD & FName
                Catch exp As Exception
                    MsgBox("File Name Already Exists, Please rename the file and try again")
                End Try
            Next

        End If
    End Sub

    Private Sub SetLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetLbl.Click
        SetLbl.BackColor = Color.DarkGray
        ' The ElseIf covers the only other state, so each click flips the panel.
        If GroupBox2.Visible = True Then
            GroupBox2.Visible = False
        ElseIf GroupBox2.Visible = False Then
            GroupBox2.Visible = True
        End If
    End Sub

    Private Sub Display_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Demo Then
            ' Only files directly inside each ComD subfolder are deleted; the subfolders stay and
            ' deeper folders are not visited.
            For Each obj In System.IO.Directory.GetDirectories(ComD)
                For Each ObjF In System.IO.Directory.GetFiles(obj.ToString)
                    System.IO.File.Delete(ObjF.ToString)
                Next
            Next
            If MsgBox("Dear Customer, Do You Want To Activate Picture Tags for $1 ?", vbYesNo) = vbYes Then
                ' Shell starts the browser from a fixed path and throws if that program is not
                ' found there.
                Shell("c:/program files/internet explorer/iexplore.exe http://www.software-shop.example/software-downloads/usb-picture-tags/buy-usb-picture-tags/")
            End If
        End If
    End Sub

    Private Sub Display_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TransparencyKey = Color.Empty
        ' ValidateF runs on the trimmed activation text both before and after GetUSBSerial, and
        ' CheckDemo follows the second call, so Demo is tested only after all of these have run.
        LoadDir()
        ValidateF(Trim(ActivateForm.HSTB.Text))
        SSShow = False
        Index = ReadIndex()
        PicBox.SizeMode = PictureBoxSizeMode.StretchImage
        ' With an Index of 0 or less, the InitialImage is shown centred instead of a picture.
        If Index > 0 Then
            Curser = 0
            ' The Count check keeps Item(0) from running on an empty FilesList even when Index is
            ' above 0.
            If FilesList.Count > 0 Then
                PicBox.ImageLocation = FilesList.Item(Curser).ToString
            End If

        Else
            PicBox.SizeMode = PictureBoxSizeMode.CenterImage
            PicBox.Image = PicBox.InitialImage

        End If
        ReadComments()
        GetUSBSerial()
        ValidateF(Trim(ActivateForm.HSTB.Text))
        CheckDemo()
        If Demo Then
            For Each obj In System.IO.Directory.GetDirectories(ComD)
                ' Empty names are skipped before listing or deleting.
                If obj.ToString <> "" Then
                    For Each ObjF In System.IO.Directory.GetFiles(obj.ToString)
                        If ObjF.ToString <> "" Then
                            System.IO.File.Delete(ObjF.ToString)
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    Private Sub NextLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextLbl.Click
        NextLbl.BackColor = Color.DarkGray
        CLbl.Visible = False
        Index = ReadIndex()
        ' Advances Curser and wraps to 0 after the last picture; for example, Index 3 with Curser
        ' 2 gives Curser 0.
        If Curser < Index - 1 Then
            Curser = Curser + 1
            If FilesList.Count > 0 Then
                PicBox.SizeMode = PictureBoxSizeMode.StretchImage
                PicBox.ImageLocation = FilesList.Item(Curser).ToString
            End If

        ElseIf Curser >= Index - 1 Then
            Curser = 0
            ' On a wrap the picture reloads only when FilesList holds two or more items; with one
            ' item, Curser becomes 0 and the image is left as it was.
            If FilesList.Count - 1 > 0 Then
                PicBox.SizeMode = PictureBoxSizeMode.StretchImage
                PicBox.ImageLocation = FilesList.Item(Curser).ToString
            End If

        End If
        ReadComments()
    End Sub

    Private Sub BackLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackLbl.Click
        BackLbl.BackColor = Color.DarkGray
        CLbl.Visible = False
        Index = ReadIndex()
        ' Steps back and wraps from 0 to Index - 1; for example, Index 4 with Curser 0 gives
        ' Curser 3.
        If Curser > 0 Then
            Curser = Curser - 1
            PicBox.SizeMode = PictureBoxSizeMode.StretchImage
            If FilesList.Count > 0 Then
                PicBox.ImageLocation = FilesList.Item(Curser).ToString
            End If
            
        Else
            Curser = Index - 1
            If FilesList.Count > 0 Then
                PicBox.SizeMode = PictureBoxSizeMode.StretchImage
                PicBox.ImageLocation = FilesList.Item(Curser).ToString
            End If
            
        End If
        ReadComments()
    End Sub

    Private Sub PlayLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayLbl.Click
        PlayLbl.BackColor = Color.DarkGray
        Index = ReadIndex()
        If Index > 0 Then
            PicBox.SizeMode = PictureBoxSizeMode.StretchImage
        End If

        ' SShow_Tick advances only while SSShow is True, so this toggle starts or pauses the show.
        If SSShow = True Then
            SSShow = False

        ElseIf SSShow = False Then
            SSShow = True

        End If

    End Sub

    Private Sub SShow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SShow.Tick
        ' ClearBtns runs on every tick, even while the show is paused.
        ClearBtns()
        If SSShow = True Then
            Index = ReadIndex()
            ' A tick moves Curser on and then shows the picture at Curser, so Curser stays on the
            ' picture shown. From the last picture it goes back to 0.
            If Curser = Index - 1 And Index > 1 Then
                Curser = 0
                PicBox.SizeMode = PictureBoxSizeMode.StretchImage
                If FilesList.Count > 0 Then
                    PicBox.ImageLocation = FilesList.Item(Curser).ToString
                End If
                
                ReadComments()
                CLbl.Visible = False
            ElseIf FilesList.Count - 1 > 0 And Curser < Index - 1 Then
                Curser = Curser + 1
                If FilesList.Count > 0 Then
                    PicBox.ImageLocation = FilesList.Item(Curser).ToString
                End If

                ReadComments()
                CLbl.Visible = False
            End If
          
        End If

    End Sub

    Private Sub StopLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopLbl.Click
        Index = ReadIndex()
        StopLbl.BackColor = Color.DarkGray
        ' CommentIndex, tested below, is left from this call, made for the picture about to be
        ' removed.
        ReadComments()
        If Index > 0 Then
            PicBox.SizeMode = PictureBoxSizeMode.StretchImage
        End If

        ' Any exception, such as Curser falling outside FilesList or a failed delete, ends the
        ' handler without a message.
        Try
            If MsgBox("Are you sure you want to remove this image ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The file itself is deleted from disk, not just dropped from the list.
                System.IO.File.Delete(FilesList.Item(Curser).ToString)

                MsgBox("Picture Removed")
                Index = ReadIndex()
                If CommentIndex > 0 Then
                    If MsgBox("Do You Want To Delete Comments ?" & vbCrLf & _
                              "You can keep Comments if you add this picture again with the same file name", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        DeleteComments()
                        MsgBox("Comments Deleted")
                    End If
                End If
                Index = ReadIndex()
                ' After a removal, Curser steps back only from 2 or higher. A Curser of 0 or 1
                ' resets to 0 and shows the logo.
                If Curser > 1 Then
                    Curser = Curser - 1
                    If FilesList.Count > 0 Then
                        PicBox.ImageLocation = FilesList.Item(Curser).ToString
                    End If
                    
                Else
                    Curser = 0
                    PicBox.SizeMode = PictureBoxSizeMode.CenterImage
                    PicBox.Image = PicBox.InitialImage

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub PicBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox.Click
        ' Comments can be read only when maximized, as the comment points are window coordinates
        ' saved at that size.
        If Me.WindowState = FormWindowState.Maximized Then
            ReadComments()
            ' Shows the comment whose saved point lies within BoxL pixels of the last mouse
            ' position on both axes; if several match, each overwrites CLbl and the last one
            ' stays.
            For i = 0 To CommentBox.Count - 1
                ' BoxX is the text before the first comma; for "120,45;Hello", BoxX is 120, BoxY
                ' is the 45 between the comma and the first semicolon, and the shown text is
                ' "Hello".
                BoxX = Val(CommentBox.Item(i).ToString.Remove(CommentBox.Item(i).ToString.IndexOf(","), CommentBox.Item(i).ToString.Length - (CommentBox.Item(i).ToString.IndexOf(","))))
                ReadComments()

                str = CommentBox.Item(i).ToString.Remove(0, CommentBox.Item(i).ToString.IndexOf(",") + 1)
                str = str.Remove(str.IndexOf(";"), str.Length - (str.IndexOf(";")))
                BoxY = Val(str)
                ReadComments()

                BoxL = 20
                ' The bounds are strict, so with BoxX 120 and BoxL 20, Xcoord must be from 101 to
                ' 139.
                If Xcoord > (BoxX - BoxL) And Xcoord < (BoxX + BoxL) And Ycoord > (BoxY - BoxL) And Ycoord < (BoxY + BoxL) Then


                    ' The text is all that follows the first semicolon, which ends the position.
                    str = CommentBox.Item(i).ToString.Remove(0, CommentBox.Item(i).ToString.IndexOf(";") + 1)

                    CLbl.Left = BoxX
                    CLbl.Top = BoxY
                    CLbl.Visible = True
                    CLbl.Text = str
                    ReadComments()
                End If
            Next
        Else
            If MsgBox("To Read or Add Comments the window needs to maximized !" & vbCrLf & _
                      "Do you want to maximize it now ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.WindowState = FormWindowState.Maximized
            End If

        End If
    End Sub


    ''' <summary>
    ''' Saves a comment for the picture on show at point Xp, Yp, in a folder named after its file
    ''' name under Data\Comments; the return value is always 0.
    ''' </summary>
    Function Box(ByVal Xp As Integer, ByVal Yp As Integer)
        Dim commentFile As String
        Try
            ' FName keeps its leading backslash, as in AddLbl_Click; if ImageLocation is Nothing,
            ' the exception is swallowed and the earlier FName stays in use.
            FName = PicBox.ImageLocation.ToString.Remove(0, PicBox.ImageLocation.ToString.LastIndexOf("\"))
        Catch ex As Exception

        End Try
        If Not System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\") Then
            System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\")
        End If
        ReadComments()
        ' InputBox returns an empty string on Cancel, and then no comment is written.
        CommentStr = InputBox("Add Your Comments", "Comments", "No Comments Added")

        ' The file name is CommentIndex followed by .dll, so a CommentIndex of 2 writes 2.dll.
        commentFile = My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\" & CommentIndex & ".dll"
        If CommentStr <> "" Then
            ' The "x,y;text" layout is what PicBox_Click and CommLbl_Click split on the first
            ' comma and the first semicolon.
            System.IO.File.WriteAllText(commentFile, Xp & "," & Yp & ";" & CommentStr)
        End If

        ReadComments()
        Return 0
    End Function

    Private Sub PicBox_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBox.MouseDoubleClick
        If Me.WindowState = FormWindowState.Maximized Then
            If MsgBox("Do you want to add a Comment here ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Xcoord and Ycoord were set by the last MouseMove, so the comment is placed where
                ' the double click happened.
                Box(Xcoord, Ycoord)
            End If
        Else
            If MsgBox("To Read or Add Comments the window needs to maximized !" & vbCrLf & _
                      "Do you want to maximize it now ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.WindowState = FormWindowState.Maximized
            End If

        End If

    End Sub

    Private Sub PicBox_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBox.MouseMove
        ' Runs on every pointer move, keeping the position shown in the labels and stored for the
        ' click handlers.
        Xlbl.Text = e.X.ToString
        YLbl.Text = e.Y.ToString
        Xcoord = e.X
        Ycoord = e.Y
        ' A pointer above row 598 hides both panels, settings included; at 598 or below, only the
        ' button group comes back.
        If Ycoord < 598 Then
            GroupBox1.Visible = False
            GroupBox2.Visible = False
        Else
            GroupBox1.Visible = True
        End If

        ReadComments()
    End Sub

    Private Sub CLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CLbl.Click
        CLbl.Visible = False
    End Sub

    Private Sub CommLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommLbl.Click
        If Me.WindowState = FormWindowState.Maximized Then
            ReadComments()
            ' The counter i is shared and is not reset when the picture changes, so stepping can
            ' begin partway through the list; an empty entry leaves i where it is.
            If i <= CommentBox.Count - 1 Then
                If CommentBox.Item(i).ToString <> "" Then
                    BoxX = Val(CommentBox.Item(i).ToString.Remove(CommentBox.Item(i).ToString.IndexOf(","), CommentBox.Item(i).ToString.Length - (CommentBox.Item(i).ToString.IndexOf(","))))
                    ReadComments()

                    str = CommentBox.Item(i).ToString.Remove(0, CommentBox.Item(i).ToString.IndexOf(",") + 1)
                    str = str.Remove(str.IndexOf(";"), str.Length - (str.IndexOf(";")))
                    BoxY = Val(str)
                    ReadComments()

                    BoxL = 20

                    str = CommentBox.Item(i).ToString.Remove(0, CommentBox.Item(i).ToString.IndexOf(";") + 1)

                    CLbl.Left = BoxX
                    CLbl.Top = BoxY
                    CLbl.Visible = True
                    CLbl.Text = str
                    ReadComments()
                    ' Each click shows one comment and moves i on, so the next click shows the
                    ' following one.
                    i = i + 1
                End If
            ElseIf i > CommentBox.Count - 1 And i <> 0 Then
                i = 0
                If CommentBox.Count > 0 AndAlso CommentBox.Item(i).ToString <> "" Then
                    BoxX = Val(CommentBox.Item(i).ToString.Remove(CommentBox.Item(i).ToString.IndexOf(","), CommentBox.Item(i).ToString.Length - (CommentBox.Item(i).ToString.IndexOf(","))))
                    ReadComments()

                    str = CommentBox.Item(i).ToString.Remove(0, CommentBox.Item(i).ToString.IndexOf(",") + 1)
                    str = str.Remove(str.IndexOf(";"), str.Length - (str.IndexOf(";")))
                    BoxY = Val(str)
                    ReadComments()

                    BoxL = 20

                    str = CommentBox.Item(i).ToString.Remove(0, CommentBox.Item(i).ToString.IndexOf(";") + 1)

                    CLbl.Left = BoxX
                    CLbl.Top = BoxY
                    CLbl.Visible = True
                    CLbl.Text = str
                    ReadComments()
                    i = i + 1
                End If
            End If

        Else
            If MsgBox("To Read or Add Comments the window needs to maximized !" & vbCrLf & _
                      "Do you want to maximize it now ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.WindowState = FormWindowState.Maximized
            End If

        End If
    End Sub

    Private Sub ActivateBtnM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateBtnM.Click
        ActivateForm.Visible = True
    End Sub

    Private Sub EditCBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCBtn.Click
        If CLbl.Visible Then
            ' CLbl sits at the saved point of the comment on show, so its location tells EditCom
            ' which comment to change.
            EditCom(CLbl.Location.X, CLbl.Location.Y)

        Else
            MsgBox("Please click on the comments bubble to show the comment you want to Edit, and try again")
        End If

    End Sub

    Private Sub DelCBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelCBtn.Click
        If CLbl.Visible Then
            ' As with editing, the bubble's location picks the comment that DeleteCom removes.
            DeleteCom(CLbl.Location.X, CLbl.Location.Y)

        Else
            MsgBox("Please click on the comments bubble to show the comment you want to Delete, and try again")
        End If

    End Sub

End Class
