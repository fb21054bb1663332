''' <summary>
''' Activation only proceeds if a USB serial is found at load. Clicking the button compares the code
''' typed in ACTB with the trimmed text of TB2. A match sets Demo to False, disables the inputs and
''' saves the code to AC.dll under DataD. Later clicks reread that file and repeat the comparison,
''' deleting it on a mismatch. The two label handlers open web pages through Shell.
''' </summary>
Public Class ActivateForm

    Private Sub ActivateForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GetUSBSerial()

        ' If FSerial is still empty after GetUSBSerial, the form closes without calling ValidateF.
        If Not FSerial = "" Then
            ValidateF(Trim(HSTB.Text))
        Else
            MsgBox("Please Install the program on a USB Drive then activate while your USB Drive is inserted")
            Me.Close()
        End If
    End Sub

    Private Sub ActivateBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateBtn.Click
        ' Whether AC.dll exists decides the path: if it is absent the typed code is checked, and
        ' if present the stored code is rechecked.
        If Not IO.File.Exists(DataD & "AC.dll") Then
            If Not ACTB.Text = "" Then

                ' The And here evaluates both sides, and an empty HSTB or TB2 is reported as a
                ' missing USB drive.
                If Not HSTB.Text = "" And Not TB2.Text = "" Then
                    ' Both sides are trimmed, so surrounding spaces never cause a mismatch.
                    If Trim(TB2.Text) = Trim(ACTB.Text) And Not Trim(TB2.Text) = "" Then
                        Demo = False

                        MsgBox("Activation Succussful")

                        HSTB.Enabled = False
                        ACTB.Enabled = False
                        ActivateBtn.Enabled = False

                        ' The file is written only after a match, so it holds a code that equalled
                        ' TB2 at that moment.
                        IO.File.WriteAllText(DataD & "AC.dll", Trim(ACTB.Text))
                    Else
                        Demo = True

                        MsgBox("Wrong Activation Code" & vbNewLine & _
                               "Please Visit www.DraleVio.com to buy an Activation Code for $1")

                    End If
                Else
                    MsgBox("Please Insert a USB Drive To Activate USB Picture Tags")
                End If
            Else
                MsgBox("Please Enter an Activation Code")
            End If
        Else

            ' The stored code replaces whatever the user typed in ACTB before the comparison.
            ACTB.Text = Trim(IO.File.ReadAllText(DataD & "AC.dll"))
            If Trim(TB2.Text) = Trim(ACTB.Text) And Not Trim(TB2.Text) = "" Then
                Demo = False
                HSTB.Enabled = False
                ACTB.Enabled = False
                ActivateBtn.Enabled = False
            Else
                Demo = True
                MsgBox("Wrong Activation Code" & vbNewLine & _
                       "Please Visit www.DraleVio.com to buy an Activation Code for $1")
                ' Removing the file sends the next click back through the typed-code branch.
                IO.File.Delete(DataD & "AC.dll")
            End If
        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        ' The browser is started from a fixed install path, with the page address passed as its
        ' argument.
        Shell("c:/program files/internet explorer/iexplore.exe http://www.dralevio.com/faq-and-support/usb-picture-tags-support-blog/", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Shell("c:/program files/internet explorer/iexplore.exe http://www.dralevio.com/software-downloads/usb-picture-tags/buy-usb-picture-tags/", AppWinStyle.MinimizedFocus)
    End Sub
End Class
