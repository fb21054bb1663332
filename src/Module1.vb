' Holds shared state and helpers for a picture viewer that keeps pictures, per-picture comment
' files and activation data in folders beside the executable. LoadDir sets the folder paths that
' CheckDemo and ReadIndex read, so it has to run before them. GetUSBSerial puts a USB mass storage
' device ID into ActivateForm.HSTB, and ValidateF turns a string into a code in ActivateForm.TB2.
' CheckDemo compares that code with the saved AC.dll text to set Demo. The comment routines derive
' a folder name from the image shown in Display.PicBox, then read, delete or rewrite the
' "x,y;text" files under it.
Imports System.IO
Imports System.Management
Module Module1
    ''' <summary>
    ''' The scope targets the local machine's cimv2 namespace through a UNC-style path built from
    ''' the computer name.
    ''' </summary>
    Public objWMI As New ManagementScope("\\" & My.Computer.Name & "\root\cimv2")
    Public strQuery As String = "Select * From CIM_USBDevice"
    Public objWMISearch As ManagementObjectSearcher
    Public colItems As ManagementObjectCollection
    Public objItem As ManagementObject
    Public FlashSerial As String
    Public FSerial As String
    Public strDetail As String
    Public i As Integer
    Public Curser As Integer
    Public FilesList As New List(Of String)
    Public CommentBox As New List(Of String)
    ''' <summary>
    ''' obj is the shared loop variable for every For Each over file paths below, so after any loop
    ''' it holds the last path visited.
    ''' </summary>
    Public obj As Object
    Public ObjF As Object
    Public ListF As String
    Public SettingsF As String
    Public FName As String
    Public PicD As String
    Public DataD As String
    Public ComD As String
    Public CommentStr As String
    ''' <summary>
    ''' str holds the text of the last comment file read by DeleteCom or EditCom.
    ''' </summary>
    Public str As String
    Public Index As Integer
    Public Xcoord As Integer
    Public Ycoord As Integer
    Public CommentIndex As Integer
    Public BoxX As Integer
    Public BoxY As Integer
    Public BoxL As Integer
    Public CharN As Char
    Public SSShow As Boolean
    ''' <summary>
    ''' Each matching device overwrites FSerial, so with several USB mass storage devices the last
    ''' one enumerated wins; with none the result is "". Any exception resets FSerial to "" and
    ''' shows two message boxes.
    ''' </summary>
    Public Function GetUSBSerial() As String
        FSerial = ""
        Try
            objWMI.Connect()
            objWMISearch = New ManagementObjectSearcher(objWMI.Path.ToString(), strQuery)
            colItems = objWMISearch.Get()
            For Each objItem In colItems
                strDetail = objItem.GetPropertyValue("Name").ToString
                If Trim(strDetail) = "USB Mass Storage Device" Then
                    FSerial = Trim(objItem.GetPropertyValue("DeviceID").ToString)
                    ActivateForm.HSTB.Text = Trim(FSerial)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(Err.Description)
            strDetail = Nothing
            FSerial = ""
            MsgBox("Please Download the USB Picture Tags to your USB Drive and run it from there")
        End Try
        Return FSerial
    End Function
    ''' <summary>
    ''' For c from 1 to 11, it appends to f0 the key's character c, f0's character c, and the key's
    ''' character c again. f0 grows by three each step, so later steps index into text appended
    ''' earlier: a 2-character input becomes 5, then 8, and 35 characters after all 11 steps. An
    ''' input shorter than two characters fails on every index and stays unchanged. The result goes
    ''' to TB2, and the return value is always 0.
    ''' </summary>
    Public Function ValidateF(ByVal f0 As String)
        Dim word As String = "KF3486DS98EF"
        Dim wordLen As Integer = word.Length - 1
        Dim joined As String

        For c As Integer = 1 To wordLen Step 1
            Try
                joined = f0 & word(c).ToString & f0(c).ToString & word(c).ToString
                f0 = joined
            Catch exception As Exception
                Exit Try
            End Try
        Next
        ActivateForm.TB2.Text = f0
        Return 0
    End Function
    ''' <summary>
    ''' Folders and the empty List.dll and Settings.dll are created only when missing, so existing
    ''' content is kept. Each path field ends in a backslash, and later code appends names directly
    ''' to it.
    ''' </summary>
    Public Function LoadDir()
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Pictures\") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Pictures\")
        End If
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Data\") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Data\")
        End If
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Data\Comments\") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Data\Comments\")
        End If
        If Not File.Exists(My.Application.Info.DirectoryPath & "\Data\List.dll") Then
            File.WriteAllText(My.Application.Info.DirectoryPath & "\Data\List.dll", "")
        End If
        If Not File.Exists(My.Application.Info.DirectoryPath & "\Data\Settings.dll") Then
            File.WriteAllText(My.Application.Info.DirectoryPath & "\Data\Settings.dll", "")
        End If
        ListF = My.Application.Info.DirectoryPath & "\Data\List.dll"
        SettingsF = My.Application.Info.DirectoryPath & "\Data\Settings.dll"
        PicD = My.Application.Info.DirectoryPath & "\Pictures\"
        DataD = My.Application.Info.DirectoryPath & "\Data\"
        ComD = DataD & "Comments\"
        Return 0
    End Function
    Public Demo As Boolean
    ''' <summary>
    ''' Demo is False only when AC.dll exists and its trimmed text equals the non-empty trimmed TB2
    ''' text, which ValidateF fills. So ValidateF has to run first. On a match the activation inputs
    ''' and button are disabled.
    ''' </summary>
    Public Function CheckDemo()
        If Not File.Exists(DataD & "AC.dll") Then
            Demo = True
        Else
            ActivateForm.ACTB.Text = Trim(File.ReadAllText(DataD & "AC.dll"))
            If Trim(ActivateForm.TB2.Text) = Trim(ActivateForm.ACTB.Text) And Trim(ActivateForm.TB2.Text) <> "" Then
                Demo = False
                ActivateForm.HSTB.Enabled = False
                ActivateForm.ACTB.Enabled = False
                ActivateForm.ActivateBtn.Enabled = False
            Else
                Demo = True
            End If
        End If
        Return Demo
    End Function
    ''' <summary>
    ''' InStr returns 0 when "Thumbs.db" is absent (case-insensitive), so only those paths are kept;
    ''' the returned Index equals FilesList.Count.
    ''' </summary>
    Public Function ReadIndex()
        Index = 0
        FilesList.Clear()
        For Each obj In Directory.GetFiles(PicD)
            If InStr(obj.ToString, "Thumbs.db", CompareMethod.Text) < 1 Then
                FilesList.Add(obj.ToString)
                Index += 1
            End If
        Next
        Return Index
    End Function
    Public Function ReadComments()
        CommentIndex = 0
        CommentBox.Clear()
        Try
            ' LastIndexOf finds the last backslash and Remove keeps from there on, so FName starts
            ' with a backslash: "C:\P\a.jpg" gives "\a.jpg". If ImageLocation is Nothing, the
            ' exception is swallowed and FName keeps its earlier value.
            FName = Display.PicBox.ImageLocation.ToString.Remove(0, Display.PicBox.ImageLocation.ToString.LastIndexOf("\"))
        Catch ex As Exception
        End Try
        ' Creating the folder here gives every displayed picture a comment folder, even one with
        ' no comments. The count is then shown in CommLbl.
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\")
        End If
        For Each obj In Directory.GetFiles(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\")
            CommentBox.Add(File.ReadAllText(obj.ToString))
            CommentIndex += 1
        Next
        Display.CommLbl.Text = CommentIndex
        Return CommentIndex
    End Function
    ''' <summary>
    ''' Resets the six control labels' backgrounds to transparent and returns 0.
    ''' </summary>
    Public Function ClearBtns()
        Display.NextLbl.BackColor = Color.Transparent
        Display.BackLbl.BackColor = Color.Transparent
        Display.StopLbl.BackColor = Color.Transparent
        Display.PlayLbl.BackColor = Color.Transparent
        Display.SetLbl.BackColor = Color.Transparent
        Display.AddLbl.BackColor = Color.Transparent
        Return 0
    End Function
    ''' <summary>
    ''' Files are deleted first because a non-recursive Directory.Delete needs an empty folder. The
    ''' return value is always 0, since CommentIndex was just reset.
    ''' </summary>
    Public Function DeleteComments()
        CommentIndex = 0
        CommentBox.Clear()
        Try
            FName = Display.PicBox.ImageLocation.ToString.Remove(0, Display.PicBox.ImageLocation.ToString.LastIndexOf("\"))
        Catch ex As Exception
        End Try
        If Directory.Exists(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\") Then
            For Each obj In Directory.GetFiles(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\")
                File.Delete(obj.ToString)
            Next
            Directory.Delete(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\")
        End If
        Return CommentIndex
    End Function
    ''' <summary>
    ''' CommentBox and CommentIndex are cleared and not refilled here, so callers need ReadComments
    ''' to reload them.
    ''' </summary>
    Public Function DeleteCom(ByVal xpos As Integer, ByVal ypos As Integer)
        CommentIndex = 0
        CommentBox.Clear()
        Try
            FName = Display.PicBox.ImageLocation.ToString.Remove(0, Display.PicBox.ImageLocation.ToString.LastIndexOf("\"))
        Catch ex As Exception
        End Try
        If Directory.Exists(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\") Then
            For Each obj In Directory.GetFiles(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\")
                str = File.ReadAllText(obj.ToString)
                ' Comment files hold "x,y;text", and matching is on the "x,y;" prefix. Every
                ' matching file is deleted.
                If str.StartsWith(xpos.ToString & "," & ypos.ToString & ";") Then
                    File.Delete(obj.ToString)
                    Display.CLbl.Visible = False
                    MsgBox("Comment Deleted")
                End If
            Next
        End If
        ' Returns 0 whether or not any file matched.
        Return 0
    End Function
    ''' <summary>
    ''' The new text is asked for once per matching file, so several comments at the same point each
    ''' get their own prompt.
    ''' </summary>
    Public Function EditCom(ByVal xpos As Integer, ByVal ypos As Integer)
        CommentIndex = 0
        CommentBox.Clear()
        Try
            FName = Display.PicBox.ImageLocation.ToString.Remove(0, Display.PicBox.ImageLocation.ToString.LastIndexOf("\"))
        Catch ex As Exception
        End Try
        If Directory.Exists(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\") Then
            For Each obj In Directory.GetFiles(My.Application.Info.DirectoryPath & "\Data\Comments\" & FName & "\")
                str = File.ReadAllText(obj.ToString)
                ' Every file that matches "x,y;" is rewritten in the same "x,y;text" format, with
                ' the trimmed input. An empty input, as Cancel gives, leaves it as it is.
                If str.StartsWith(xpos.ToString & "," & ypos.ToString & ";") Then
                    CommentStr = Trim(InputBox("Enter Comment New Text"))
                    If CommentStr <> "" Then
                        File.WriteAllText(obj.ToString, xpos.ToString & "," & ypos.ToString & ";" & CommentStr)
                        Display.CLbl.Visible = False
                        MsgBox("Comment Updated")
                    End If
                End If
            Next
        End If
        Return 0
    End Function
End Module
