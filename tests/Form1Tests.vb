''' <summary>
''' The jobs of DrariNex, driven through Form1 as the program joins it: its buttons clicked, its
''' dialogs and messages answered from a timer, and mouse events raised on picSource.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private Const SelectionMessage As String = "ERROR !!"
    Private Const LoadMessage As String = "ERROR"

    Private ReadOnly main As New DrariNex.Form1
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "drarinex-tests")
    Private ReadOnly picture As String = Path.Combine(folder, "picture.bmp")
    Private ReadOnly notPicture As String = Path.Combine(folder, "text.bmp")

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Every pixel differs from its neighbours, and none is black like the outline.
        Using bmp As New Bitmap(60, 40, Imaging.PixelFormat.Format24bppRgb)
            For x = 0 To 59
                For y = 0 To 39
                    bmp.SetPixel(x, y, Color.FromArgb(x * 4, y * 6, 100))
                Next
            Next
            bmp.Save(picture, Imaging.ImageFormat.Bmp)
        End Using
        File.WriteAllText(notPicture, "not a picture")
        ' Mono's dialog can deadlock when answered while it makes thumbnails of the files it
        ' lists; its first filter, *.jpg, lists none of these.
        main.OpenFileDialog1.InitialDirectory = folder
        main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub StartMakesTheMainWindowFromItsResources()
        Dim app As New DrariNex.My.MyApplication
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim window = Assert.IsType(Of DrariNex.Form1)(app.ApplicationContext.MainForm)
        window.Show()
        Assert.Equal("DrariNex", window.Text)
        Assert.Equal(New Size(16, 16), window.Icon.Size)
        Assert.Equal({"Load  Image", "Donate", "About"}, {window.Button1.Text, window.Button2.Text, window.Button3.Text})
        Assert.True(window.LinkLabel1.Visible AndAlso window.picSource.Visible)
    End Sub

    <Fact>
    Public Sub LoadImageShowsThePictureAtItsSize()
        Assert.Empty(Load(picture))
        Assert.Equal(New Size(60, 40), main.picSource.Image.Size)
        Assert.Equal(New Size(60, 40), main.picSource.Size)
        Assert.Equal(Cursors.Cross, main.picSource.Cursor)
    End Sub

    <Fact>
    Public Sub LoadImageCancelKeepsThePictureAndANonImageIsAnError()
        Load(picture)
        Dim shown = main.picSource.Image
        Dim titles = Answering(AddressOf main.Button1.PerformClick, Sub(dialog) dialog.Close())
        Assert.Equal(1, titles.Count)
        Assert.Same(shown, main.picSource.Image)
        Assert.Equal({LoadMessage}, Load(notPicture))
    End Sub

    <Fact>
    Public Sub DraggingUpAndLeftOutlinesTheSelection()
        Load(picture)
        Mouse("OnMouseDown", 40, 30)
        Mouse("OnMouseMove", 10, 5)
        Using shot As New Bitmap(60, 40)
            main.picSource.DrawToBitmap(shot, New Rectangle(0, 0, 60, 40))
            Assert.Equal(Color.Black.ToArgb(), shot.GetPixel(10, 5).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), shot.GetPixel(40, 30).ToArgb())
            Assert.NotEqual(Color.Black.ToArgb(), shot.GetPixel(25, 17).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ReleasingOpensExactlyTheSelectedPixels()
        Load(picture)
        Dim messages As List(Of String) = Nothing
        AssertCrop(Drag(10, 5, 40, 30, messages))
        Assert.Empty(messages)
    End Sub

    <Fact>
    Public Sub ReleasingAfterAnyDragCropsTheSameRegionAndABareClickOfAnyButtonCropsNothing()
        Load(picture)
        Dim messages As List(Of String) = Nothing
        AssertCrop(Drag(40, 30, 10, 5, messages))
        Assert.Null(Drag(20, 20, 20, 20, messages, MouseButtons.Right))
        Assert.Equal({SelectionMessage}, messages)
        AssertCrop(Drag(40, 30, 10, 5, messages))
        Assert.Null(Drag(20, 20, 20, 20, messages))
        Assert.Equal({SelectionMessage}, messages)
    End Sub

    <Fact>
    Public Sub ReleasingWithNoPictureWarnsAndOpensNothing()
        Dim messages As List(Of String) = Nothing
        Assert.Null(Drag(10, 5, 40, 30, messages))
        Assert.Equal({SelectionMessage}, messages)
    End Sub

    <Fact>
    Public Sub AboutShowsTheNameAndVersionUntilOk()
        main.Button3.PerformClick()
        Dim about = Assert.Single(Application.OpenForms.OfType(Of DrariNex.AboutBox1)())
        Dim program = If(Assembly.GetEntryAssembly(), GetType(DrariNex.Form1).Assembly).GetName()
        Assert.Equal("About " & about.LabelProductName.Text, about.Text)
        Assert.Equal("Version " & program.Version.ToString(), about.LabelVersion.Text)
        about.OKButton.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub

    ''' <summary>Clicks Load Image and chooses file in its dialog; returns the titles of any messages.</summary>
    Private Function Load(file As String) As List(Of String)
        Dim dialog = main.OpenFileDialog1
        Dim titles = Answering(AddressOf main.Button1.PerformClick,
                               Sub(form)
                                   Field(Of ComboBox)(dialog, "fileNameComboBox").Text = file
                                   Field(Of Button)(dialog, "openSaveButton").PerformClick()
                               End Sub)
        titles.RemoveAt(0)
        Return titles
    End Function

    ''' <summary>
    ''' Runs action while a timer, ticking inside each modal loop, hands the first modal window to
    ''' answer and closes every later one; returns the titles of those windows.
    ''' </summary>
    Private Function Answering(action As Action, Optional answer As Action(Of Form) = Nothing) As List(Of String)
        Dim answered As New List(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim modal = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f))
                    If modal Is Nothing Then Return
                    answered.Add(modal)
                    If answered.Count = 1 AndAlso answer IsNot Nothing Then answer(modal) Else modal.Close()
                End Sub
            timer.Start()
            action()
        End Using
        Return answered.Select(Function(f) f.Text).ToList()
    End Function

    ''' <summary>
    ''' A drag with button (the left one unless given) over picSource, released at its end; returns the new crop window, if
    ''' any, and the titles of the messages it showed.
    ''' </summary>
    Private Function Drag(fromX As Integer, fromY As Integer, toX As Integer, toY As Integer, ByRef messages As List(Of String), Optional button As MouseButtons = MouseButtons.Left) As DrariNex.zoomimage
        Dim before = Application.OpenForms.OfType(Of DrariNex.zoomimage)().ToList()
        messages = Answering(Sub()
                                 Mouse("OnMouseDown", fromX, fromY, button)
                                 If toX <> fromX OrElse toY <> fromY Then Mouse("OnMouseMove", toX, toY, button)
                                 Mouse("OnMouseUp", toX, toY, button)
                             End Sub)
        Return Application.OpenForms.OfType(Of DrariNex.zoomimage)().Except(before).SingleOrDefault()
    End Function

    Private Sub Mouse(name As String, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.picSource, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>The crop window shows the 30 x 25 pixels of the picture at (10, 5).</summary>
    Private Sub AssertCrop(window As DrariNex.zoomimage)
        Assert.NotNull(window)
        Dim crop = CType(window.picb.Image, Bitmap)
        Assert.Equal(New Size(30, 25), crop.Size)
        Assert.Equal(crop.Size, window.picb.Size)
        Using source As New Bitmap(picture)
            For x = 0 To 29
                For y = 0 To 24
                    Assert.Equal(source.GetPixel(10 + x, 5 + y).ToArgb(), crop.GetPixel(x, y).ToArgb())
                Next
            Next
        End Using
    End Sub

    ''' <summary>A control of the file dialog (Mono's FileDialog keeps them in private fields).</summary>
    Private Shared Function Field(Of T)(dialog As FileDialog, name As String) As T
        Return CType(GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), T)
    End Function
End Class
