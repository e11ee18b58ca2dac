Imports System.Runtime.InteropServices
Module mdlGeneral
    ''' <summary>
    ''' The extension's name.
    ''' </summary>
    Public Const ExtensionName = "Gaussian Blur"

    ''' <summary>
    ''' The configuration file where the extension will fetch it's settings from and will write return data to.
    ''' </summary>
    Public cfgf As IniFile

    ''' <summary>
    ''' A Bitmap object used to store the image.
    ''' </summary>
    Public MainBitmap As Bitmap

    ''' <summary>
    ''' The path to the image.
    ''' </summary>
    Public MainBitmapFilename As String

    ''' <summary>
    ''' The thumbnail used in the preview box.
    ''' </summary>
    Public ThumbnailBitmap As Bitmap

    ''' <summary>
    ''' The current thumbnail.
    ''' </summary>
    Public CurThumbnail As Bitmap

    ''' <summary>
    ''' Determines whether the extension should run in silent mode (which means showing no UI and instead running automatically).
    ''' </summary>
    Public SilentMode As Boolean

    ''' <summary>
    ''' The first function called by the system. Used to call user interface functions.
    ''' </summary>
    Public Sub Main()
        ' Every failure ends in ErrorHandler, including the explicit jumps below. Only errors 6
        ' and 7 write a return code there, so other checks either write their own code first or
        ' leave none.
        On Error GoTo ErrorHandler

        ' Must run before any form is created, or the visual styles do not apply to it.
        Application.EnableVisualStyles()

        'Make sure there are two and only two command line arguments.
        If My.Application.CommandLineArgs.Count <> 2 Then GoTo ErrorHandler

        'Make sure the first argument is the parent window handle (should be an Integer)
        If Not IsNumeric(My.Application.CommandLineArgs(0)) Then GoTo ErrorHandler

        'Populate variables with the command line arguments.
        Dim ParentWindow As IntPtr = Val(My.Application.CommandLineArgs(0))
        ' The second argument is either the configuration path or the literal "/about", which is
        ' compared without regard to case.
        Dim ConfigurationFilename As String = My.Application.CommandLineArgs(1)

        If LCase(ConfigurationFilename) = "/about" Then
            ShowAboutBox(ParentWindow)
            Exit Sub
        End If

        'Make sure that the configuration file exists
        If Not My.Computer.FileSystem.FileExists(ConfigurationFilename) Then
            MsgBox("Error: cannot locate configuration file """ & ConfigurationFilename & """. The extension will now terminate.", MsgBoxStyle.Critical, ExtensionName)
            GoTo ErrorHandler
        End If

        ' Must be set before LoadUISettings and before any return code is written, since both read
        ' or write through it.
        cfgf = New IniFile(ConfigurationFilename)

        'Read the UI settings
        LoadUISettings()

        ' Checked after LoadUISettings, so the colour scheme is already loaded when the About box
        ' opens.
        If cfgf.GetBoolean("Initialization", "AboutBox", "False") Then
            ShowAboutBox(ParentWindow)
            Exit Sub
        End If

        'Should we show the user interface?
        SilentMode = cfgf.GetBoolean("Initialization", "SilentMode", "False")
        ' Shown before the image is loaded, so the host sees progress while the load runs.
        If Not SilentMode Then ShowLoadingScreen(ParentWindow)

        'Read the Image filename, checking if it exists.
        MainBitmapFilename = cfgf.GetString("Initialization", "Image", "")
        If Not My.Computer.FileSystem.FileExists(MainBitmapFilename) Then
            MsgBox("Error: cannot locate image file """ & MainBitmapFilename & """. The extension will now terminate.", MsgBoxStyle.Critical, ExtensionName)
            ' 53 is the Visual Basic run-time number for File not found. It is written here
            ' because a GoTo leaves Err.Number at 0, so the handler adds nothing.
            cfgf.WriteString("Return", "ErrorCode", 53)
            cfgf.WriteString("Return", "ErrorDescription", "The specified file was not found")
            GoTo ErrorHandler
        End If

        'Start Processing
        MainBitmap = Image.FromFile(MainBitmapFilename)
        ' The thumbnail is sized from the preview panel's client area, in silent mode as well.
        ThumbnailBitmap = GetThumbnail(MainBitmap, frmMain.pnlPreviewBox.ClientRectangle.Width, frmMain.pnlPreviewBox.ClientRectangle.Height)

        If Not SilentMode Then
            ShowMainDialog(ParentWindow)
        Else
            ' The silent path runs the form's processing without ever showing the form.
            frmMain.LoadSilent()
            frmMain.ProcessAndFinish()
        End If
        Exit Sub

ErrorHandler:
        ' Closes the loading screen so it does not stay open after a failed run.
        If Not frmLoading Is Nothing Then frmLoading.Close()
        ' Error 6, or the out-of-memory error 7 that an image file which cannot be decoded raises,
        ' is reported to the host as an invalid image. Any other error ends the run without a
        ' return code.
        If Err.Number = 6 Or Err.Number = 7 Then
            MsgBox("Error: the specified image file """ & MainBitmapFilename & """ is not valid. The extension will now terminate.", MsgBoxStyle.Critical, ExtensionName)
            cfgf.WriteString("Return", "ErrorCode", 6)
            cfgf.WriteString("Return", "ErrorDescription", "The specified image file is not valid")
        End If
        Exit Sub
    End Sub

    'Standard UI functions

    ''' <summary>
    ''' Shows the main dialog.
    ''' </summary>
    ''' <param name="hWnd">The handle of the parent window.</param>
    Public Sub ShowMainDialog(ByVal hWnd As IntPtr)
        ' Wrapping the host's raw handle in a NativeWindow makes the host window the owner. A zero
        ' handle opens the form without an owner.
        If hWnd <> IntPtr.Zero Then
            Dim Win32Object As New NativeWindow
            Win32Object.AssignHandle(hWnd)
            frmMain.ShowDialog(Win32Object)
        Else
            frmMain.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Shows the loading screen.
    ''' </summary>
    ''' <param name="hWnd">The handle of the parent window.</param>
    Public Sub ShowLoadingScreen(ByVal hWnd As IntPtr)
        If hWnd <> IntPtr.Zero Then
            Dim Win32Object As New NativeWindow
            Win32Object.AssignHandle(hWnd)
            frmLoading.Show(Win32Object)
        Else
            frmLoading.Show()
        End If
        ' Show does not wait, and the work that follows blocks the UI thread. The form is painted
        ' now, or it would stay blank.
        frmLoading.Refresh()
    End Sub

    ''' <summary>
    ''' Shows the About box.
    ''' </summary>
    ''' <param name="hWnd">The handle of the parent window.</param>
    Public Sub ShowAboutBox(ByVal hWnd As IntPtr)
        If hWnd <> IntPtr.Zero Then
            Dim Win32Object As New NativeWindow
            Win32Object.AssignHandle(hWnd)
            frmAbout.ShowDialog(Win32Object)
        Else
            frmAbout.ShowDialog()
        End If
    End Sub

    'Bitmap functions

    ''' <summary>
    ''' Copies bytes of memory from one location to another.
    ''' </summary>
    ''' <param name="dest">Destination pointer</param>
    ''' <param name="src">Source pointer</param>
    ''' <param name="len">Length (in bytes) to copy</param>
    Declare Sub CopyMemory Lib "kernel32" _
                           Alias "RtlMoveMemory" _
                           (ByVal dest As IntPtr, _
                            ByVal src As IntPtr, _
                            ByVal len As Long)

    ''' <summary>
    ''' Returns a byte value based on a specified integer so that this integer is not greater than Byte.MaxValue or less than Byte.MinValue.
    ''' </summary>
    ''' <param name="Value">The integer value.</param>
    ''' <returns>A byte with the value of Value, unless it is greater than Byte.MaxValue, where it returns Byte.MaxValue, or less than Byte.MinValue,
    ''' where it returns Byte.MinValue.</returns>
    Public Function ToByte(ByVal Value As Integer) As Byte
        ' For example, 300 gives 255 and -5 gives 0.
        If Value < Byte.MinValue Then
            Return Byte.MinValue
        ElseIf Value > Byte.MaxValue Then
            Return Byte.MaxValue
        Else
            Return Value
        End If
    End Function

    ''' <summary>
    ''' Scales the image to fit inside Width by Height while keeping its aspect ratio, so one side
    ''' equals the box side and the other is smaller or equal. Example: an 800 by 600 image in a 200
    ''' by 200 box has aspect 1.33 and becomes 200 by 150.
    ''' </summary>
    Public Function GetThumbnail(ByVal source_bm As Bitmap, ByVal Width As Integer, ByVal Height As Integer) As Bitmap
        Dim aspect As Double = source_bm.Width / source_bm.Height 'aspect ratio of the source image
        Dim NewWidth, NewHeight As Integer

        Dim new_aspect As Double = Width / Height
        'Calculate aspect ratio, whether the image is going to fit
        Select Case aspect
            Case Is > new_aspect
                NewWidth = Width
                ' The Double result is rounded to the nearest Integer on assignment, with ties
                ' going to the even number.
                NewHeight = Width / aspect
            Case Is < new_aspect
                NewHeight = Height
                NewWidth = Height * aspect
            Case new_aspect
                NewWidth = Width
                NewHeight = Height
        End Select

        Dim thumbnail As New Bitmap(NewWidth, NewHeight)
        Dim graphic As Graphics = Graphics.FromImage(thumbnail)
        graphic.DrawImage(source_bm, New Rectangle(0, 0, NewWidth, NewHeight))
        ' The returned bitmap is not disposed here; the caller owns it.
        graphic.Dispose()
        Return thumbnail
    End Function

End Module
