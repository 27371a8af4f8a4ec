''' <summary>
''' Lets the user load a JPEG or BMP picture, drag out a selection on it, and shows the selected
''' region as a new bitmap. The mouse handlers share the selection fields: MouseDown fixes the
''' anchor, MouseMove updates the rectangle and repaints it, Paint outlines it, and MouseUp crops
''' it. The crop goes both to picDest and to a new zoomimage window sized to fit it. The buttons
''' load the picture, open web pages or show the about box.
''' </summary>
Public Class Form1

    Private myPen As Pen = New Pen(Drawing.Color.Black, 1)
    ''' <summary>
    ''' Selection rectangle in picSource pixels, with the top-left corner always at or above and
    ''' left of the anchor.
    ''' </summary>
    Private startX, startY, Wid, Hght As Integer
    Private anchorX, anchorY As Integer
    Private cropBitmap As Bitmap

    ''' <summary>
    ''' Rebuilt on every MouseUp from cropPenColor, cropPenSize and cropDashStyle.
    ''' </summary>
    Public cropPen As Pen
    Public cropPenSize As Integer = 0 'Default value
    Public cropDashStyle As System.Drawing.Drawing2D.DashStyle = Drawing.Drawing2D.DashStyle.Solid
    Public cropPenColor As Color = Color.Aquamarine

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        ' Any press starts with no size, so a release without a left drag crops nothing.
        Wid = 0
        Hght = 0
        If e.Button = Windows.Forms.MouseButtons.Left Then
            startX = e.X
            startY = e.Y
            ' The point where the drag began.
            anchorX = e.X
            anchorY = e.Y
        End If
    End Sub

    Private Sub picSource_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The selection spans the anchor and the cursor, whichever way the drag goes.
            startX = Math.Min(e.X, anchorX)
            startY = Math.Min(e.Y, anchorY)
            Wid = Math.Abs(e.X - anchorX)
            Hght = Math.Abs(e.Y - anchorY)
            picSource.Invalidate()
        End If
    End Sub

    Private Sub PicSource_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseUp
        Try
            Dim croprect As New Rectangle(startX, startY, Wid, Hght)
            ' Resizing to the control's size makes mouse coordinates match picture pixels; without
            ' a loaded picture this throws and lands in the Catch.
            Dim scaledImage As New Bitmap(picSource.Image, picSource.Width, picSource.Height)
            ' Bitmap rejects a zero size, so a click without a drag throws here and lands in the
            ' Catch below.
            cropBitmap = New Bitmap(Wid, Hght)
            ' A new pen on each release picks up any change to the three crop pen fields.
            cropPen = New Pen(cropPenColor, cropPenSize)
            cropPen.DashStyle = cropDashStyle
            Dim g As Graphics = Graphics.FromImage(cropBitmap)
            g.DrawEllipse(cropPen, startX, startY, Wid, Hght)
            ' Copies the croprect region of scaledImage to the bitmap's corner, e.g. a drag from
            ' (50,40) to (150,100) gives Wid 100, Hght 60 and source pixels 50–149 by 40–99.
            g.DrawImage(scaledImage, 0, 0, croprect, GraphicsUnit.Pixel)
            ' The window and its picture box take the crop's exact size, so the crop shows at 1:1.
            Dim zoomWindow As New zoomimage
            zoomWindow.picb.Image = cropBitmap
            zoomWindow.picb.Height = cropBitmap.Height
            zoomWindow.picb.Width = cropBitmap.Width
            zoomWindow.Height = cropBitmap.Height
            zoomWindow.Width = cropBitmap.Width
            ' picDest and the zoom window show the same bitmap object, which the next MouseUp
            ' replaces.
            picDest.Image = cropBitmap
            zoomWindow.Show()
            g.Dispose()
            scaledImage.Dispose()
            ' Wid and Hght are kept, so the outline stays drawn until a new press resets them.
            picSource.Invalidate()
        Catch ex As Exception
            MessageBox.Show("Please load the image before making a selection.If you have already loaded the imge,please select a region.", "ERROR !!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub picSource_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picSource.Paint
        ' The radio button only changes the outline shape; the crop itself is always the bounding
        ' rectangle.
        If radEllipse.Checked = True Then
            e.Graphics.DrawEllipse(myPen, startX, startY, Wid, Hght)
        Else
            e.Graphics.DrawRectangle(myPen, startX, startY, Wid, Hght)
        End If
    End Sub



    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            With OpenFileDialog1
                .Filter = "Image files (*.jpg)|*.jpg|*.bmp|*.bmp"
                ' Cancel leaves the picture as it is.
                If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
                ' A 32bpp copy: Mono's libgdiplus paints nothing when a 24bpp picture fills the
                ' double-buffered picSource.
                picSource.Image = New Bitmap(Image.FromFile(OpenFileDialog1.FileName))
                ' Sizing picSource to the picture keeps the rescale in MouseUp at the picture's
                ' own size.
                picSource.Height = picSource.Image.Height
                picSource.Width = picSource.Image.Width
                Me.Height = picSource.Image.Height
                Me.Width = picSource.Image.Width
                picSource.Cursor = Cursors.Cross
            End With
        Catch ex As Exception
            ' An unreadable or non-image file also ends here.
            MessageBox.Show("ERROR HAS OCCURED.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        picDest.Image.Save("c:\test.bmp")
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.cropper-vendor.example")
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        System.Diagnostics.Process.Start("http://www.cropper-vendor.example/index.php?option=com_content&view=article&id=48&Itemid=54")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Show is modeless, so each click opens another about window.
        Dim aboutWindow As New AboutBox1
        aboutWindow.Show()
    End Sub
End Class
