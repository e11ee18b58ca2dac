Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Public Class frmMain

#Region "Form Initialization"

    ' generic form variables
    Dim IsLoading As Boolean
    Dim IsBusy As Boolean

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' set proper window name
        Me.Text = "Gaussian Blur"

        ' set form locals
        IsLoading = True

        ' initialize controls to their default values
        ResetExtension()

        ' update all control backgrounds to match the global skin
        picFilterPreview.BackgroundImage = pnlPreviewBox.BackgroundImage
        picFilterPreview.BackgroundImageLayout = ImageLayout.Tile
        picFilterPreviewL.BackgroundImage = pnlPreviewBox.BackgroundImage
        picFilterPreview.BackgroundImageLayout = ImageLayout.Tile
        pnlControls.BackColor = mdlUserInterface.WindowBase

        ' style trackbar
        mdlUserInterface.MatchGradientBackground(sldRadius)

        ' load saved settings
        LoadGlobalSettings()
        LoadFilterSettings()
        IsLoading = False

        If Not frmLoading Is Nothing Then frmLoading.Visible = False

        ' assign source bitmap to main display picture
        picFilterPreviewL.Image = mdlGeneral.MainBitmap

        ' create a preview thumbnail
        UpdatePreviewThumbnail()
        picFilterPreview.Image = CurThumbnail
        ' Centring needs CurThumbnail to be set first. The direct CheckedChanged call below
        ' replays the update that IsLoading suppressed while settings were loading.
        CenterPreviewThumbnail()

        ' display thumbnail or full image according to user settings
        chkFitToFrame_CheckedChanged(Nothing, Nothing)

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' This resets controls and reloads settings without touching the thumbnails and without
    ''' starting a preview.
    ''' </summary>
    Public Sub LoadSilent()

        ' This is used for automatically updating the preview window when changing pages
        ' in the export wizard.

        ' don't update unless needed
        IsLoading = True

        ' reset controls
        ResetExtension()

        ' load settings
        LoadGlobalSettings()
        LoadFilterSettings()

        ' allow preview updates
        IsLoading = False

    End Sub

    Private Sub LoadGlobalSettings()

        chkFitToFrame.Checked = cfgf.GetBoolean("Settings", "Global.FitToFrame", "False")
        chkAutoPreview.Checked = cfgf.GetBoolean("Settings", "Global.AutoPreview", "False")

    End Sub

    Private Sub SaveGlobalSettings()

        cfgf.WriteString("Settings", "Global.FitToFrame", chkFitToFrame.Checked.ToString())
        cfgf.WriteString("Settings", "Global.AutoPreview", chkAutoPreview.Checked.ToString())

    End Sub

#End Region

#Region "Processing"

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' apply the modification and save the image for editing
        ProcessAndFinish()

    End Sub

    Public Sub ProcessAndFinish()

        If SilentMode = False Then

            ' display status window
            Me.Visible = False
            frmProcessing.Show(Me)
            frmProcessing.Refresh()

        End If

        ' stop displaying any thumbnails, so that they do not interfere with
        ' the editing process
        picFilterPreviewL.Image = Nothing
        picFilterPreview.Image = Nothing
        CurThumbnail = Nothing
        ThumbnailBitmap = Nothing

        ' begin processing
        Try

            ' perform the modification to the original image
            ApplyFilter(MainBitmap, True, -1, -1, -1, -1)

        Catch ex As FilterCanceledException

            ' A canceled filter is reported to the host exactly like the Cancel button, with
            ' neutral return values and no error code.
            cmdCancel_Click(Nothing, Nothing)
            Exit Sub

        Catch ex As OutOfMemoryException

            ' out of memory exception
            MsgBox("Out of memory. Please close any open programs to free up memory, and try again.", MsgBoxStyle.Critical, "Gaussian Blur")
            ' Error paths write ErrorCode and ErrorDescription but not DialogResult, Image or
            ' SetUndo, and they skip saving settings.
            cfgf.WriteString("Return", "ErrorCode", "7")
            cfgf.WriteString("Return", "ErrorDescription", "Out of memory")
            GoTo CleanUp

        Catch ex As Exception

            ' some other exception (probably corrupt image)
            MsgBox("An unspecified error has occurred. Please make sure that the provided image is in a valid format, and that enough memory is available to hold it." & vbCrLf & vbCrLf & _
                   "Additional details:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & _
                   "Please contact the developer of the extension for assistance. To obtain this information, open the NPS Component Manager, select the appropriate extension, and click ""About"", or run the extension with the ""/about"" switch.", MsgBoxStyle.Critical, "Gaussian Blur")
            cfgf.WriteString("Return", "ErrorCode", "999")
            cfgf.WriteString("Return", "ErrorDescription", "Unspecified error")
            GoTo CleanUp

        End Try

        ' save the edited image back to disk
        Dim targetPath As String = cfgf.GetString("Initialization", "ReturnFilename", "")

        Try

            frmProcessing.SetStatus("Saving image to disk..." & vbCrLf & vbCrLf & "This may take a while, depending on the size of the image.", TriState.UseDefault)

            ' Any exception from Save is reported as code 75.
            MainBitmap.Save(targetPath, System.Drawing.Imaging.ImageFormat.Png)

        Catch ex As Exception

            MsgBox("An error occurred while saving the image to """ & targetPath & """. Please make sure that the specified path is valid and accessible, and that the disk is not full.", MsgBoxStyle.Critical, "Gaussian Blur")
            cfgf.WriteString("Return", "ErrorCode", "75")
            cfgf.WriteString("Return", "ErrorDescription", "The specified path or filename cannot be accessed")
            GoTo CleanUp

        Finally

            ' MainBitmap is disposed here whether the save succeeds or fails, so it cannot be used
            ' after this block.
            MainBitmap.Dispose()

        End Try

        ' end processing
        cfgf.WriteString("Return", "Image", """" & targetPath & """")
        ' SetUndo is True only on success. Cancel writes False.
        cfgf.WriteString("Return", "SetUndo", "True")
        cfgf.WriteString("Return", "DialogResult", "OK")

        ' save settings
        SaveGlobalSettings()
        ' Settings persist only after a successful save. Errors and cancel leave the previous
        ' settings in place.
        SaveFilterSettings()

        ' end processing and return control to GUI
        If frmProcessing.Visible = True Then frmProcessing.Close()
        Me.Close()

        Exit Sub

CleanUp:

        If Not MainBitmap Is Nothing Then MainBitmap.Dispose()
        If Not frmProcessing Is Nothing Then
            If frmProcessing.Visible = True Then frmProcessing.Close()
        End If

        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        On Error GoTo CleanUp

        ' prevent fall through errors from being detected
        cfgf.WriteString("Return", "DialogResult", "Cancel")
        ' Every Return key is written, so values left by an earlier run cannot be read as a result
        ' of this one.
        cfgf.WriteString("Return", "SetUndo", "False")
        cfgf.WriteString("Return", "Image", "")
        cfgf.WriteString("Return", "ErrorCode", "0")
        cfgf.WriteString("Return", "ErrorDescription", "")

        ' all done. let's quit now
        Me.Close()
        Exit Sub

CleanUp:

    End Sub

    Private Sub UpdateStatus(ByVal Status As String)

        ' This code can be used to update the extension to show what it is currently doing.
        ' Call it with UpdateStatus("YOUR TEXT")

        If Status = "" Then

            ' no status; window standby mode
            Me.Text = "Gaussian Blur"

        Else

            ' assume status is a progress phrase
            Me.Text = "Gaussian Blur (" & Status & ")"

        End If

    End Sub

#End Region

#Region "Reset"

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click

        ResetExtension()

    End Sub

#End Region

#Region "Preview Framework"

    Private Sub pnlDialog_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDialog.Paint

        DrawPanelGradient(pnlDialog, e.Graphics, LinearGradientMode.Vertical)
        ' The bottom border goes on row Height - 1 because that is the last visible pixel row.
        Using BorderPen As New Pen(PanelBorder)
            e.Graphics.DrawLine(BorderPen, 0, pnlDialog.Height - 1, pnlDialog.Width, pnlDialog.Height - 1)
        End Using

    End Sub

    ''' <summary>
    ''' In fit-to-frame mode this reuses ThumbnailBitmap as is. Otherwise it copies the part of
    ''' MainBitmap under the preview box, at the current drag offset, into a new bitmap that becomes
    ''' CurThumbnail.
    ''' </summary>
    Private Sub UpdatePreviewThumbnail()

        Dim visibleHeight, j, xDiff, yDiff As Integer
        Dim rowBytes As Integer
        Dim sourceStart, sourceAddress, targetAddress As Long

        ' extract the region to be shown from the main display image and set that to the preview image
        Dim src As Rectangle = pnlPreviewBox.ClientRectangle    ' region of the PreviewBox
        Dim img As Rectangle = New Rectangle(New Point(0, 0), MainBitmap.Size)
        ' The image rectangle starts at the origin, so the overlap is just the smaller width and
        ' smaller height of panel and image. The copy never reads past either bitmap's size.
        Dim intersect As Rectangle = Rectangle.Intersect(src, img)

        Dim tempThumbnail As Bitmap
        Dim bmBackupLock As System.Drawing.Imaging.BitmapData
        Dim bmThumbLock As System.Drawing.Imaging.BitmapData

        ' determine bounds to mirror
        If MainBitmap.Width > pnlPreviewBox.ClientRectangle.Width Then

            xDiff = -picFilterPreviewL.Left

        Else

            xDiff = 0

        End If

        If MainBitmap.Height > pnlPreviewBox.ClientRectangle.Height Then

            yDiff = -picFilterPreviewL.Top
            visibleHeight = pnlPreviewBox.ClientRectangle.Height

        Else

            yDiff = 0
            visibleHeight = MainBitmap.Height

        End If

        If chkFitToFrame.Checked Then

            CurThumbnail = ThumbnailBitmap

        Else

            ' create a thumbnail out of the main picturebox
            tempThumbnail = New Bitmap(intersect.Width, intersect.Height)

            ' craft a quick and dirty bitmap copy loop; much faster than GDI and allows for direct blending
            bmBackupLock = MainBitmap.LockBits(New Rectangle(0, 0, MainBitmap.Width, MainBitmap.Height), System.Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            bmThumbLock = tempThumbnail.LockBits(New Rectangle(0, 0, tempThumbnail.Width, tempThumbnail.Height), System.Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

            ' copy no more than the smaller of the two strides per scanline
            If bmBackupLock.Stride > bmThumbLock.Stride Then rowBytes = bmThumbLock.Stride Else rowBytes = bmBackupLock.Stride

            ' setup loop variables
            sourceStart = bmBackupLock.Scan0.ToInt64 + (yDiff * bmBackupLock.Stride)

            For j = 0 To visibleHeight - 1

                sourceAddress = sourceStart + (j * bmBackupLock.Stride) + (xDiff * 4)
                ' The destination rows are spaced by rowBytes. A 200 pixel wide thumbnail gives
                ' rowBytes 800.
                targetAddress = bmThumbLock.Scan0.ToInt64 + (j * rowBytes)
                CopyMemory(New IntPtr(targetAddress), New IntPtr(sourceAddress), rowBytes)

            Next


            ' clean up and unlock memory
            tempThumbnail.UnlockBits(bmThumbLock)
            MainBitmap.UnlockBits(bmBackupLock)

            ' return value
            CurThumbnail = tempThumbnail

        End If

    End Sub

    Private Sub CenterPreviewThumbnail()

        ' center the thumbnail in the display window
        If chkFitToFrame.Checked Then

            ' The thumbnail is centred as panel/2 - thumbnail/2. For example, a 200 wide panel and
            ' a 120 wide thumbnail give Left 40. A thumbnail larger than the panel gets a negative
            ' offset.
            picFilterPreview.Left = CInt(-(ThumbnailBitmap.Width / 2) + pnlPreviewBox.ClientRectangle.Width / 2)
            picFilterPreview.Top = CInt(-(ThumbnailBitmap.Height / 2) + pnlPreviewBox.ClientRectangle.Height / 2)
            picFilterPreviewL.Visible = False

        Else

            picFilterPreviewL.Visible = True
            picFilterPreview.Left = CInt(-(CurThumbnail.Width / 2) + pnlPreviewBox.ClientRectangle.Width / 2)
            picFilterPreview.Top = CInt(-(CurThumbnail.Height / 2) + pnlPreviewBox.ClientRectangle.Height / 2)
            picFilterPreviewL.Left = CInt(-(MainBitmap.Width / 2) + pnlPreviewBox.ClientRectangle.Width / 2)
            picFilterPreviewL.Top = CInt(-(MainBitmap.Height / 2) + pnlPreviewBox.ClientRectangle.Height / 2)

        End If

    End Sub

    Private Sub chkFitToFrame_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFitToFrame.CheckedChanged

        ' do not update screen if settings are currently being loaded
        If IsLoading = False Then

            CenterPreviewThumbnail()
            UpdatePreviewThumbnail()
            PreviewFilter()

        End If

    End Sub

    Dim PreviewIsDown As Boolean
    Dim PreviewRelX, PreviewRelY As Integer

    Private Sub picFilterPreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFilterPreviewL.MouseDown, picFilterPreview.MouseDown

        ' become active if the user clicks down on the image
        If e.Button = MouseButtons.Left Then

            PreviewRelX = e.X
            PreviewRelY = e.Y
            PreviewIsDown = True

            ' The filtered overlay is hidden during the drag so that only the unfiltered full-size
            ' picture moves. Mouse up shows it again.
            If chkFitToFrame.Checked = False Then picFilterPreview.Visible = False
            pnlPreviewBox.Refresh()

        End If

    End Sub

    Private Sub picFilterPreview_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFilterPreviewL.MouseMove, picFilterPreview.MouseMove

        ' dragging is disabled if fit to frame is on
        If chkFitToFrame.Checked Then Exit Sub

        ' "fake" dragging, if the image size is smaller than the dimension of the picturebox
        If MainBitmap.Width < pnlPreviewBox.ClientRectangle.Width And _
            MainBitmap.Height < pnlPreviewBox.ClientRectangle.Height Then

            Exit Sub

        End If

        ' is the mouse currently depressed?
        If PreviewIsDown Then

            Dim gapX, gapY, newX, newY As Integer
            ' This keeps the filtered overlay at the same distance from the full-size picture, so
            ' both move together.
            gapX = picFilterPreview.Left - picFilterPreviewL.Left
            gapY = picFilterPreview.Top - picFilterPreviewL.Top
            newX = picFilterPreviewL.Left + e.X - PreviewRelX
            newY = picFilterPreviewL.Top + e.Y - PreviewRelY

            ' restrict image to client area
            If MainBitmap.Width > pnlPreviewBox.ClientRectangle.Width Then

                ' horizontal scrolling
                If newX > 0 Then newX = 0
                ' The scroll position is clamped to the range from panel size minus image size up
                ' to 0. For example, a 200 pixel panel and a 1000 pixel image allow Left from -800
                ' to 0, so no empty area shows.
                If newX < pnlPreviewBox.ClientSize.Width - picFilterPreviewL.Width Then newX = pnlPreviewBox.ClientSize.Width - picFilterPreviewL.Width
                picFilterPreview.Left = newX + gapX
                picFilterPreviewL.Left = newX

            End If

            If MainBitmap.Height > pnlPreviewBox.ClientRectangle.Height Then

                ' vertical scrolling
                If newY > 0 Then newY = 0
                If newY < pnlPreviewBox.ClientSize.Height - picFilterPreviewL.Height Then newY = pnlPreviewBox.ClientSize.Height - picFilterPreviewL.Height
                picFilterPreview.Top = newY + gapY
                picFilterPreviewL.Top = newY

            End If

            pnlPreviewBox.Refresh()

        End If

    End Sub

    Private Sub picFilterPreview_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFilterPreviewL.MouseUp, picFilterPreview.MouseUp

        ' become inactive
        PreviewIsDown = False

        ' update thumbnail
        If chkAutoPreview.Checked Then UpdatePreviewThumbnail()
        If chkFitToFrame.Checked = False Then AutoPreviewFilter()
        ' This must follow the thumbnail update so the overlay reappears over the region the drag
        ' ended on.
        If chkFitToFrame.Checked = False Then picFilterPreview.Visible = True

    End Sub

#End Region

#Region "Individual Preview Functions"

    ''' <summary>
    ''' The Preview button state is set even while loading, so it matches the AutoPreview setting
    ''' once it is restored.
    ''' </summary>
    Private Sub chkAutoPreview_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoPreview.CheckedChanged

        ' only enable manual preview if preview is not checked
        cmdPreview.Enabled = Not chkAutoPreview.Checked

        ' do not update screen if settings are currently being loaded
        If IsLoading = False Then

            If chkAutoPreview.Checked Then PreviewFilter()

        End If

    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click

        ' reflect disabled status
        cmdPreview.Enabled = False
        cmdPreview.Refresh()

        ' remake thumbnail and preview filter
        UpdatePreviewThumbnail()
        PreviewFilter()

        ' reflect enabled status
        cmdPreview.Enabled = True

    End Sub

    Private Sub AutoPreviewFilter()

        If IsLoading = False Then

            If chkAutoPreview.Checked Then

                ' reset the filter cancel value
                CancelFilter = True

                ' preview filter
                PreviewFilter()

            End If

        End If

    End Sub

    Private Sub PreviewFilter()

        On Error GoTo CleanUp

        ' avoid filter buildup if user clicks too frequently
        If IsBusy Then Exit Sub
        IsBusy = True

        ' update status
        UpdateStatus("Working")

        ' The preview replaced below is disposed once it is off screen, unless it is a thumbnail.
        Dim OldPreview As Image = picFilterPreview.Image

        ' create a copy of the thumbnail and draw it on the viewing portbox
        If chkFitToFrame.Checked Then

            ' redraw the image onscreen
            picFilterPreview.Image = CurThumbnail.Clone

        Else

            ' draw the "background" image
            If picFilterPreviewL.Image Is Nothing Then picFilterPreviewL.Image = MainBitmap

            If CurThumbnail.Width > pnlPreviewBox.ClientRectangle.Width Then
                picFilterPreview.Left = 0
            Else
                picFilterPreview.Left = CInt(-(CurThumbnail.Width / 2) + pnlPreviewBox.ClientRectangle.Width / 2)
            End If

            If CurThumbnail.Height > pnlPreviewBox.ClientRectangle.Height Then
                picFilterPreview.Top = 0
            Else
                picFilterPreview.Top = CInt(-(CurThumbnail.Height / 2) + pnlPreviewBox.ClientRectangle.Height / 2)
            End If

            ' The filter runs on a clone, so CurThumbnail stays unfiltered and can be reused for
            ' the next preview.
            picFilterPreview.Image = CurThumbnail.Clone

        End If

        If Not OldPreview Is Nothing AndAlso Not OldPreview Is CurThumbnail AndAlso Not OldPreview Is ThumbnailBitmap Then OldPreview.Dispose()

        ' determine bounds
        Dim xDiff As Integer = IIf(MainBitmap.Width > pnlPreviewBox.ClientRectangle.Width, -picFilterPreviewL.Left, 0)
        Dim yDiff As Integer = IIf(MainBitmap.Height > pnlPreviewBox.ClientRectangle.Height, -picFilterPreviewL.Top, 0)

        ' apply the filter to the preview image
        ApplyFilter(picFilterPreview.Image, False, xDiff, yDiff, MainBitmap.Width, MainBitmap.Height)

        ' display the resulting image and reset status
        picFilterPreview.Refresh()
        UpdateStatus("")

        ' exit sub
        IsBusy = False
        Exit Sub

CleanUp:

        MsgBox("The following error occurred while attempting to display a preview: " & vbCrLf & Err.Description & " (" & Err.Number & ")", MsgBoxStyle.Critical, Me.Text)
        UpdateStatus("")
        IsBusy = False

    End Sub

#End Region

#Region "Filter Settings"

    ''' <summary>
    ''' TrackBar.Value accepts only 0 to 255, and SelectedIndex accepts only -1 to 3. A stored value
    ''' outside these ranges throws here.
    ''' </summary>
    Private Sub LoadFilterSettings()

        ' read last known settings and restore them, if any
        sldRadius.Value = cfgf.GetInteger("Settings", "BlurRadius", "2")
        cboEdgeFillMode.SelectedIndex = cfgf.GetInteger("Settings", "EdgeFillMode", 0)
        chkChannelRed.Checked = cfgf.GetBoolean("Settings", "Channels.Red", "True")
        chkChannelGreen.Checked = cfgf.GetBoolean("Settings", "Channels.Green", "True")
        chkChannelBlue.Checked = cfgf.GetBoolean("Settings", "Channels.Blue", "True")
        chkChannelAlpha.Checked = cfgf.GetBoolean("Settings", "Channels.Alpha", "True")

    End Sub

    Private Sub SaveFilterSettings()

        ' write current settings to config file
        cfgf.WriteString("Settings", "BlurRadius", sldRadius.Value.ToString())
        cfgf.WriteString("Settings", "EdgeFillMode", cboEdgeFillMode.SelectedIndex.ToString())
        cfgf.WriteString("Settings", "Channels.Red", chkChannelRed.Checked.ToString())
        cfgf.WriteString("Settings", "Channels.Green", chkChannelGreen.Checked.ToString())
        cfgf.WriteString("Settings", "Channels.Blue", chkChannelBlue.Checked.ToString())
        cfgf.WriteString("Settings", "Channels.Alpha", chkChannelAlpha.Checked.ToString())

    End Sub

    ''' <summary>
    ''' The caller's IsLoading is saved and restored, so this is safe to call during load. A preview
    ''' runs only when not loading. The defaults turn Alpha on even though the designer leaves it
    ''' unchecked.
    ''' </summary>
    Private Sub ResetExtension()

        ' set form to loading state to prevent premature updates
        Dim WasLoading As Boolean = IsLoading
        If Not IsLoading Then IsLoading = True

        ' This fires ValueChanged, so lblRadius is updated even while loading. Only the preview is
        ' suppressed.
        sldRadius.Value = 2
        cboEdgeFillMode.SelectedIndex = 0
        chkChannelRed.Checked = True
        chkChannelGreen.Checked = True
        chkChannelBlue.Checked = True
        chkChannelAlpha.Checked = True

        ' restore form state
        IsLoading = WasLoading

        ' update preview
        If Not IsLoading Then PreviewFilter()

    End Sub

    Private Sub sldRadius_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldRadius.ValueChanged

        lblRadius.Text = sldRadius.Value.ToString()
        lblRadius.Refresh()
        AutoPreviewFilter()

    End Sub

    Private Sub chkChannel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChannelRed.CheckedChanged, chkChannelGreen.CheckedChanged, chkChannelBlue.CheckedChanged, chkChannelAlpha.CheckedChanged

        AutoPreviewFilter()

    End Sub

    Private Sub sldRadius_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldRadius.Scroll

    End Sub

    Private Sub cboEdgeFillMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEdgeFillMode.SelectedIndexChanged

        AutoPreviewFilter()

    End Sub

#End Region

End Class
