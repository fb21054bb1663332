Imports System.IO
Imports System.Reflection
Imports Memory_Box
Imports Xunit

' The tests share the program's folders and its default forms, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's own forms on folders of the test's own: the Pictures and Data folders beside
''' the test build, and a USB device folder for the WMI stand-in (empty: no drive).
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly ProgramFolder As String = Memory_Box.My.MyProject.Application.Info.DirectoryPath
    Protected ReadOnly PicturesFolder As String = Path.Combine(ProgramFolder, "Pictures")
    Protected ReadOnly DataFolder As String = Path.Combine(ProgramFolder, "Data")
    Protected ReadOnly UsbFolder As String = Path.Combine(Path.GetTempPath(), "memory-box-usb-" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        For Each folder In {PicturesFolder, DataFolder}
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Next
        Directory.CreateDirectory(UsbFolder)
        Environment.SetEnvironmentVariable("MEMORY_BOX_USB_DEVICES", UsbFolder)
    End Sub

    Friend ReadOnly Property Forms As Memory_Box.My.MyProject.MyForms
        Get
            Return Memory_Box.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows the main form, as My.Application does at start, which runs its Load.</summary>
    Protected Function Start(ParamArray pictures As String()) As Display
        Directory.CreateDirectory(PicturesFolder)
        For Each name In pictures
            Using picture As New Bitmap(64, 48)
                picture.Save(Path.Combine(PicturesFolder, name), Imaging.ImageFormat.Png)
            End Using
        Next
        ' The screen's own pointer stays off the window: only the test moves the pointer over the picture.
        Cursor.Position = New Point(Screen.PrimaryScreen.Bounds.Right - 1, Screen.PrimaryScreen.Bounds.Bottom - 1)
        Forms.Display.Show()
        Settle()
        Return Forms.Display
    End Function

    ''' <summary>
    ''' Lets the picture box finish loading, as the message loop does between a user's clicks: Mono's
    ''' picture box loads in the background and refuses a new picture while the last one loads.
    ''' </summary>
    Private Sub Settle()
        Dim loader = GetType(PictureBox).GetField("image_download", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim waited = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Dim download = CType(loader.GetValue(Forms.Display.PicBox), Net.WebClient)
            If download Is Nothing OrElse Not download.IsBusy OrElse waited.ElapsedMilliseconds > 5000 Then Exit Do
        Loop
    End Sub

    ''' <summary>Lays out a USB mass storage drive and a hub the way Linux lists them, for the WMI stand-in.</summary>
    Protected Sub InsertDrive(ByVal serial As String)
        Dim device = Directory.CreateDirectory(Path.Combine(UsbFolder, "1-1")).FullName
        File.WriteAllText(Path.Combine(device, "idVendor"), "0781")
        File.WriteAllText(Path.Combine(device, "idProduct"), "5567")
        File.WriteAllText(Path.Combine(device, "serial"), serial)
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(UsbFolder, "1-1:1.0")).FullName, "bInterfaceClass"), "08")
        Dim hub = Directory.CreateDirectory(Path.Combine(UsbFolder, "usb1")).FullName
        File.WriteAllText(Path.Combine(hub, "idVendor"), "1d6b")
        File.WriteAllText(Path.Combine(hub, "product"), "xHCI Host Controller")
    End Sub

    ''' <summary>Raises an event of a control or timer the way a user's click, move or tick does.</summary>
    Protected Sub Fire(ByVal target As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            Invoke(target, {If(e, EventArgs.Empty)})
        Settle()
    End Sub

    Protected Sub MovePointer(ByVal display As Display, ByVal x As Integer, ByVal y As Integer)
        Fire(display.PicBox, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
    End Sub

    ''' <summary>
    ''' Mono reads a shown window's state back from the window manager with the wrong stride on 64-bit,
    ''' so it never reads Maximized there; until a form counts as shown, it keeps the state it is given.
    ''' </summary>
    Protected Shared Sub SetWindowState(ByVal display As Display, ByVal state As FormWindowState)
        GetType(Form).GetField("shown_raised", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(display, False)
        display.WindowState = state
    End Sub

    ''' <summary>The file name of the picture shown: the program joins its paths with backslashes.</summary>
    Protected Shared Function ShownPicture(ByVal display As Display) As String
        Return display.PicBox.ImageLocation.Split("\"c, "/"c).Last()
    End Function

    ''' <summary>The pictures in the order the program lists them.</summary>
    Protected Function PictureOrder() As String()
        Return Directory.GetFiles(PicturesFolder).Select(Function(file) Path.GetFileName(file)).ToArray()
    End Function

    Protected Sub WriteComment(ByVal picture As String, ByVal number As Integer, ByVal comment As String)
        Dim folder = Directory.CreateDirectory(Path.Combine(DataFolder, "Comments", picture)).FullName
        File.WriteAllText(Path.Combine(folder, number & ".dll"), comment)
    End Sub

    Protected Function CommentFiles(ByVal picture As String) As String()
        Return Directory.GetFiles(Path.Combine(DataFolder, "Comments", picture))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.Display = Nothing
        Forms.ActivateForm = Nothing
        Environment.SetEnvironmentVariable("MEMORY_BOX_USB_DEVICES", Nothing)
        Directory.Delete(UsbFolder, True)
    End Sub
End Class
