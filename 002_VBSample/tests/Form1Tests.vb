<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test drives the sample's own Form1 as a user would: it types into the fields, picks list
''' entries, ticks boxes and presses the buttons.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test starts from a fresh
    ''' Form1 with its designer defaults and none of the changes made by other tests.
    ''' </summary>
    Private ReadOnly form As New Form1()

    Public Sub New()
        ' A button's PerformClick does nothing until the form is shown.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after each test and releases the form shown in the constructor.
        form.Dispose()
    End Sub

    ' Creates a barcode with nothing drawn beside it, as the decoder wants it.
    Private Function Create(ByVal symbology As Integer, ByVal text As String) As Bitmap
        ' The decoder runs with PureBarcode on and expects the image to hold nothing but the
        ' symbol, so the top comment and the human-readable line are cleared before the click.
        form.TextBox_Topcomment.Text = ""
        form.CheckBox_Showhrtext.Checked = False
        form.ComboBox_Symbology.SelectedIndex = symbology
        form.TextBox_Text.Text = text
        form.Button_Create.PerformClick()
        ' The picture is read back from the control after Button_Create has redrawn it.
        Return form.EaseWinControl1.Picture
    End Function

    Private Shared Function Decode(ByVal picture As Bitmap) As Result
        ' AutoRotate lets the reader find symbols drawn at the form's Rotation settings, not only
        ' upright ones.
        Dim reader As New BarcodeReader With {.AutoRotate = True}
        reader.Options.TryHarder = True
        reader.Options.PureBarcode = True
        ' Full-ASCII Code 39 is needed for entry 1, where "Ab!" is encoded as pairs of characters.
        reader.Options.UseCode39ExtendedMode = True
        reader.Options.PossibleFormats = {BarcodeFormat.All_1D, BarcodeFormat.MSI, BarcodeFormat.PDF_417, BarcodeFormat.DATA_MATRIX}
        Return reader.Decode(picture)
    End Function

    ' Presses PrintPreview and closes the dialog from a timer, after whileOpen has run.
    Private Sub Preview(ByVal whileOpen As Action)
        ' This is a Windows Forms timer, so its Tick runs on the test thread, and only while the
        ' preview dialog's modal loop is pumping messages.
        Dim timer As New Timer With {.Interval = 500}
        AddHandler timer.Tick,
            Sub()
                timer.Stop()
                whileOpen()
                ' Closing the dialog ends the modal loop, so the PerformClick below returns only
                ' after whileOpen has run.
                form.PrintPreviewDialog1.Close()
            End Sub
        timer.Start()
        form.Button_Printpreview.PerformClick()
    End Sub

    ' Presses the button and closes from a timer the dialog that it opens, which it returns.
    Private Function Dialog(ByVal button As Button) As Form
        Dim opened As Form = Nothing
        Dim timer As New Timer With {.Interval = 500}
        AddHandler timer.Tick,
            Sub()
                timer.Stop()
                ' The dialog is taken to be the last visible open form other than Form1. If the
                ' click opens no modal window, PerformClick returns before any tick, and opened is
                ' still Nothing when it is returned.
                opened = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot form AndAlso f.Visible)
                opened?.Close()
            End Sub
        timer.Start()
        button.PerformClick()
        Return opened
    End Function

    <Fact>
    Public Sub Start_OpensWithTheDesignerDefaultsAndTheControlInItsPanel()
        Dim defaults As New Dictionary(Of Control, String) From {
            {form.ComboBox_Symbology, "Code 39"}, {form.TextBox_Text, "1234567890"}, {form.TextBox_Height, "150"}, {form.TextBox_Width, "240"},
            {form.TextBox_Barheight, "1000"}, {form.TextBox_Narrowbarwidth, "13"}, {form.ComboBox_Forecolor, "Black"}, {form.ComboBox_Backcolor, "White"},
            {form.ComboBox_Fontname, "Times New Roman"}, {form.TextBox_Fontsize, "10"}, {form.TextBox_Ratio, "3"}, {form.TextBox_Topcomment, ".Net Barcode Control"},
            {form.TextBox_Topcommentleftmargin, "0"}, {form.TextBox_Topcommenttopmargin, "0"}, {form.TextBox_Topmargin, "200"}, {form.TextBox_Leftmargin, "200"},
            {form.TextBox_Textmargin, "0"}, {form.ComboBox_Rotation, "Zero_Degree"}, {form.TextBox_Resolutiondpi, "300"}, {form.TextBox_Path, "c:\\test.jpg"},
            {form.ComboBox_Format, "Jpeg"}}
        ' Each control's Text is compared with the value the form should show at start.
        For Each field In defaults
            Assert.Equal(field.Value, field.Key.Text)
        Next
        Assert.True(form.CheckBox_Showhrtext.Checked AndAlso form.CheckBox_Addcheckdigit.Checked AndAlso form.CheckBox_Addcheckdigittotext.Checked)
        Assert.True(form.EaseWinControl1.Visible)
        Assert.Same(form.Panel1, form.EaseWinControl1.Parent)
        ' The control's own BarHeight has to agree with the 1000 shown in TextBox_Barheight.
        Assert.Equal(1000, form.EaseWinControl1.BarHeight)
    End Sub

    <Fact>
    Public Sub Create_EachSymbologyThatZXingReads_DecodesToItsText()
        ' With check digits off, the decoded text is compared with the input, or with the input
        ' plus only the check digit that the symbology itself requires. For example, UPC-A
        ' "01234567890" gets 5, because 3×(0+2+4+6+8+0) + (1+3+5+7+9) = 85. Entry 7 prefixes 978
        ' and computes its check digit to give 9780306406157.
        form.CheckBox_Addcheckdigit.Checked = False
        Dim cases = {
            (0, "CODE39-1", BarcodeFormat.CODE_39, "CODE39-1"), (1, "Ab!", BarcodeFormat.CODE_39, "Ab!"), (2, "CODE93", BarcodeFormat.CODE_93, "CODE93"),
            (3, "01234567890", BarcodeFormat.UPC_A, "012345678905"), (4, "590123412345", BarcodeFormat.EAN_13, "5901234123457"),
            (5, "9638507", BarcodeFormat.EAN_8, "96385074"), (6, "0123456", BarcodeFormat.UPC_E, "01234565"),
            (7, "030640615", BarcodeFormat.EAN_13, "9780306406157"), (8, "Code 128", BarcodeFormat.CODE_128, "Code 128"),
            (9, "0112345678901231", BarcodeFormat.CODE_128, "0112345678901231"), (11, "123456", BarcodeFormat.ITF, "123456"),
            (13, "40156", BarcodeFormat.CODABAR, "40156"), (14, "1234567", BarcodeFormat.MSI, "1234567"),
            (16, "PDF417 text", BarcodeFormat.PDF_417, "PDF417 text"), (17, "DataMatrix text", BarcodeFormat.DATA_MATRIX, "DataMatrix text")}
        For Each item In cases
            Dim result = Decode(Create(item.Item1, item.Item2))
            Assert.True(result IsNot Nothing, "entry " & item.Item1 & " does not decode")
            Assert.Equal((item.Item3, item.Item4), (result.BarcodeFormat, result.Text))
            ' Entry 9 must decode with FNC1 in first position, which ZXing reports as the
            ' identifier "]C1".
            If item.Item1 = 9 Then Assert.Equal("]C1", result.ResultMetadata(ResultMetadataType.SYMBOLOGY_IDENTIFIER))
        Next
    End Sub

    <Fact>
    Public Sub Create_AddCheckDigit_AddsCode39sModulo43CheckCharacterOrNot()
        ' The check digit is on by default. The digits of 1234567890 add up to 45, and 45 mod 43 =
        ' 2, so "2" is appended.
        Assert.Equal("12345678902", Decode(Create(0, "1234567890")).Text)
        form.CheckBox_Addcheckdigit.Checked = False
        Assert.Equal("1234567890", Decode(Create(0, "1234567890")).Text)
    End Sub

    <Fact>
    Public Sub Create_FieldThatIsNotANumber_StopsTheConversionsButNotTheColours()
        ' The width is recorded first, to show that "300" never reaches the control after the
        ' height fails to convert.
        Dim width = form.EaseWinControl1.Width
        form.TextBox_Ratio.Text = "2"
        form.TextBox_Height.Text = "tall"
        form.TextBox_Width.Text = "300"
        form.ComboBox_Forecolor.SelectedIndex = 1
        form.ComboBox_Backcolor.Text = "NoSuchColour"
        form.Button_Create.PerformClick()
        ' Ratio comes before Height and still converts, so it is applied as 2.
        Assert.Equal(2, form.EaseWinControl1.Ratio)
        Assert.Equal(width, form.EaseWinControl1.Width)
        ' Colour entry 1 is expected to give blue. An unknown colour name leaves a back colour
        ' whose ARGB value is 0.
        Assert.Equal(Color.Blue.ToArgb(), form.EaseWinControl1.ForeColor.ToArgb())
        Assert.Equal(0, form.EaseWinControl1.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub Create_RotatedTwoHundredSeventyDegrees_TurnsThePictureAndStillDecodes()
        ' Width and height are given swapped, so the turned picture keeps the size 150 × 240.
        form.TextBox_Width.Text = "150"
        form.TextBox_Height.Text = "240"
        form.ComboBox_Rotation.SelectedIndex = 3
        Dim picture = Create(8, "Turned")
        ' Turned back by 90 degrees the bars stand upright, beginning 19 pixels in from the left.
        Assert.Equal(New Size(150, 240), picture.Size)
        picture.RotateFlip(RotateFlipType.Rotate90FlipNone)
        ' The row at y = 60 is scanned for its first pixel darker than half brightness.
        Assert.Equal(19, Enumerable.Range(0, 240).First(Function(x) picture.GetPixel(x, 60).GetBrightness() < 0.5F))
        Assert.Equal("Turned", Decode(picture).Text)
    End Sub

    <Fact>
    Public Sub Create_Postnet_DrawsTheTallAndShortBarsOfItsSpecification()
        ' Frame bar, 1 to 5, the correction digit 5, frame bar.
        Dim picture = Create(15, "12345")
        ' Each column that holds any dark pixels adds one character. A count of 96 dark pixels is
        ' a tall bar, 38 is a short bar, and any other height yields "?", so the assertion fails.
        Dim bars = ""
        For x = 0 To picture.Width - 1
            Dim column = x
            Dim height = Enumerable.Range(0, picture.Height).Count(Function(y) picture.GetPixel(column, y).GetBrightness() < 0.5F)
            If height > 0 Then bars &= If(height = 96, "1", If(height = 38, "0", "?"))
        Next
        ' The correction digit is 5 because 1+2+3+4+5 = 15, and 15 + 5 makes a multiple of 10.
        Assert.Equal("1" & "00011" & "00101" & "00110" & "01001" & "01010" & "01010" & "1", bars)
    End Sub

    <Fact>
    Public Sub Save_WritesThePictureInEachListedFormat()
        form.Button_Create.PerformClick()
        ' GetTempFileName creates an empty file. Every pass of the loop overwrites it.
        Dim path = IO.Path.GetTempFileName()
        form.TextBox_Path.Text = path
        ' Emf and Wmf have no encoder and come out as PNG; no choice at all saves as Bmp.
        Dim magic = {"424D", "424D", "89504E47", "47494638", "FFD8FF", "89504E47", "49492A00", "89504E47"}
        ' Index -1 clears the selection, and magic(i + 1) shifts the index so the expected
        ' signatures line up from 0.
        For i = -1 To 6
            form.ComboBox_Format.SelectedIndex = i
            form.Button_Save.PerformClick()
            Dim file = IO.File.ReadAllBytes(path)
            ' The first four bytes are written as hex without dashes and compared with the
            ' expected signature at the start.
            Assert.StartsWith(magic(i + 1), BitConverter.ToString(file, 0, 4).Replace("-", ""))
            Using image As New Bitmap(New MemoryStream(file))
                ' Whatever the format, the saved image keeps the form's default 240 × 150.
                Assert.Equal(New Size(240, 150), image.Size)
            End Using
        Next
        ' The temp file is deleted only when every format has passed.
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub Save_ToAFolderThatDoesNotExist_ShowsTheErrorAndTheWindowStaysOpen()
        form.Button_Create.PerformClick()
        form.TextBox_Path.Text = IO.Path.Combine(IO.Path.GetTempPath(), "no such folder", "test.jpg")
        ' A window has to appear while Save runs, and Form1 must still be visible after it closes.
        Assert.NotNull(Dialog(form.Button_Save))
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub PrintPreview_ShowsThePageWithTheBarcodeAt40By100()
        Create(8, "Preview")
        Dim page As Bitmap = Nothing
        Preview(
            Sub()
                Dim controller = form.PrintDocument1.PrintController
                ' The document's print controller is read through its non-public field
                ' underlyingController to reach the PreviewPrintController that holds the rendered
                ' pages.
                Dim preview As PreviewPrintController = controller.GetType().GetField("underlyingController", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(controller)
                ' The page image is copied into a new Bitmap while the dialog is still open.
                page = New Bitmap(preview.GetPreviewPageInfo()(0).Image)
            End Sub)
        ' The page has a pixel for each hundredth of an inch; the bars begin 19 pixels into the picture.
        Assert.Equal("Preview", Decode(page.Clone(New Rectangle(40, 100, 400, 300), page.PixelFormat)).Text)
    End Sub

    <Fact>
    Public Sub Print_AfterAPreview_SendsThePageToTheDefaultPrinter()
        Create(8, "Printed")
        ' The empty action only opens the preview and closes it again before printing.
        Preview(Sub()
                End Sub)
        Dim folder = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' Only a PDF written after a point one second before the click counts as this test's
        ' output.
        Dim start = DateTime.Now.AddSeconds(-1)
        form.Button_Print.PerformClick()
        Dim pdf As String = Nothing
        Dim watch = Stopwatch.StartNew()
        ' The folder is polled every half second for at most 60 seconds.
        While pdf Is Nothing AndAlso watch.Elapsed.TotalSeconds < 60
            Threading.Thread.Sleep(500)
            If Directory.Exists(folder) Then pdf = Directory.GetFiles(folder, "*.pdf").FirstOrDefault(Function(f) IO.File.GetLastWriteTime(f) > start)
        End While
        Assert.NotNull(pdf)
        ' The extra second lets the writer finish the file before pdftoppm reads it.
        Threading.Thread.Sleep(1000)
        Dim png = IO.Path.Combine(IO.Path.GetTempPath(), "printed")
        ' With -singlefile, pdftoppm writes the one page to the given name plus ".png".
        Process.Start("pdftoppm", "-r 300 -png -singlefile """ & pdf & """ " & png).WaitForExit()
        ' At 300 dots an inch the picture stands 120 and 300 dots in.
        Using page As New Bitmap(png & ".png")
            Assert.Equal("Printed", Decode(page.Clone(New Rectangle(120, 300, 1000, 600), page.PixelFormat)).Text)
        End Using
    End Sub

    <Fact>
    Public Sub CopyToClipboard_AnotherProgramPastesThePicture()
        Create(8, "Copied")
        ' The form has to answer xclip's request for the selection itself, which is why messages
        ' are pumped here and again while xclip runs.
        form.Button_Copytoclipboard.PerformClick()
        ' The form takes the X selection while it pumps its messages, as it does at any time.
        Dim watch = Stopwatch.StartNew()
        While watch.ElapsedMilliseconds < 500
            Application.DoEvents()
        End While
        Dim xclip = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard -t BITMAP -o") With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Dim output As New MemoryStream()
        ' Output is copied on its own task, so xclip cannot block on a full pipe while this thread
        ' pumps messages.
        Dim copying = xclip.StandardOutput.BaseStream.CopyToAsync(output)
        watch.Restart()
        ' Pumping stops when xclip exits or after 20 seconds.
        While Not xclip.HasExited AndAlso watch.Elapsed.TotalSeconds < 20
            Application.DoEvents()
        End While
        copying.Wait()
        Dim data = output.ToArray()
        ' The serialized Bitmap holds the picture as PNG data.
        Dim png = Enumerable.Range(0, Math.Max(0, data.Length - 3)).FirstOrDefault(Function(i) data(i) = &H89 AndAlso data(i + 1) = AscW("P"c) AndAlso data(i + 2) = AscW("N"c) AndAlso data(i + 3) = AscW("G"c))
        Assert.True(png > 0, "no PNG data among " & data.Length & " bytes")
        ' The Bitmap is read from the PNG signature to the end of the data.
        Using picture As New Bitmap(New MemoryStream(data, png, data.Length - png))
            Assert.Equal("Copied", Decode(picture).Text)
        End Using
    End Sub

End Class
