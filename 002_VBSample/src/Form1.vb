' Builds a barcode settings form: the Create button copies text, font, size, margin, color and
' check-digit settings from the input controls into EaseWinControl1. The other handlers all take
' EaseWinControl1.Picture as their image. Save writes it to a file, Copy puts it on the clipboard,
' and Print and Print Preview draw it through PrintDocument1. Both print paths share one PrintPage
' handler, which each click re-attaches to PrintDocument1. Errors from saving and printing are
' shown in a message box rather than ending the program.
Imports System.Drawing.Printing
Imports EaseSoftBarcode

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' STAThread is needed because Windows Forms and the clipboard call in
    ''' Button_Copytoclipboard_Click require a single-threaded apartment.
    ''' </summary>
    <STAThread()> Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Private Sub TextBox_Resolutiondpi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Resolutiondpi.TextChanged

    End Sub

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        Dim ImageFormate As System.Drawing.Imaging.ImageFormat
        ' The case numbers must follow the order of the items in ComboBox_Format; for example,
        ' index 4 gives Png. Index -1 (nothing selected) falls to Else and saves as Bmp. The
        ' format is chosen here regardless of the extension typed in the path.
        Select Case ComboBox_Format.SelectedIndex
            Case 0
                ImageFormate = Drawing.Imaging.ImageFormat.Bmp
            Case 1
                ImageFormate = Drawing.Imaging.ImageFormat.Emf
            Case 2
                ImageFormate = Drawing.Imaging.ImageFormat.Gif
            Case 3
                ImageFormate = Drawing.Imaging.ImageFormat.Jpeg
            Case 4
                ImageFormate = Drawing.Imaging.ImageFormat.Png
            Case 5
                ImageFormate = Drawing.Imaging.ImageFormat.Tiff
            Case 6
                ImageFormate = Drawing.Imaging.ImageFormat.Wmf
            Case Else
                ImageFormate = Drawing.Imaging.ImageFormat.Bmp
        End Select

        Try
            EaseWinControl1.Picture.Save(TextBox_Path.Text, ImageFormate)
        Catch exp As Exception
            MessageBox.Show(exp.Message)
        End Try
    End Sub

    Private Sub Button_Printpreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Printpreview.Click
        ' Removing before adding keeps exactly one subscription however often the button is
        ' clicked; removing a handler that is not attached does nothing. Without it, each click
        ' would add another handler and the page would draw the image once per attached handler.
        RemoveHandler PrintDocument1.PrintPage, AddressOf Me.PrintPageEventHandler
        AddHandler PrintDocument1.PrintPage, AddressOf Me.PrintPageEventHandler
        PrintPreviewDialog1.Document = PrintDocument1
        PrintDocument1.DocumentName = " EaseSoft Barcode Print Test"
        ' The document's print controller is kept and put back after the dialog closes, so a
        ' preview does not leave a different controller in place for a later Print click.
        Dim controller As PrintController = PrintDocument1.PrintController
        PrintPreviewDialog1.ShowDialog()
        PrintDocument1.PrintController = controller
    End Sub

    ''' <summary>
    ''' Draws the barcode image with its top-left corner at (40, 100) in the print Graphics
    ''' coordinates. HasMorePages is never set, so one page is printed.
    ''' </summary>
    Private Sub PrintPageEventHandler(ByVal obj As Object, ByVal ev As PrintPageEventArgs)
        Dim myG As System.Drawing.Graphics = ev.Graphics
        myG.DrawImage(EaseWinControl1.Picture, 40, 100)
    End Sub

    Private Sub Button_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Print.Click
        RemoveHandler PrintDocument1.PrintPage, AddressOf Me.PrintPageEventHandler
        AddHandler PrintDocument1.PrintPage, AddressOf Me.PrintPageEventHandler
        PrintDocument1.DocumentName = " EaseSoft Barcode Print Test"
        Try
            ' Failures such as a missing printer end up in the Catch and are shown as a message.
            PrintDocument1.Print()
        Catch exp As Exception
            MessageBox.Show(exp.Message)
        End Try
    End Sub

    Private Sub Button_Copytoclipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Copytoclipboard.Click
        Dim b As Bitmap
        Dim data As New DataObject
        b = EaseWinControl1.Picture
        ' Passing True as the second argument lets the data object offer the bitmap in other
        ' compatible formats as well.
        data.SetData(DataFormats.Bitmap, True, b)
        ' Passing True leaves the data on the clipboard after the application exits. The clipboard
        ' keeps b itself and may read it only when it is pasted, so b is not disposed.
        Clipboard.SetDataObject(data, True)
    End Sub

    Private Sub Button_Create_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Create.Click
        Dim FontSize As Integer = 10
        Dim TempRotation As EaseSoftBarcode.Rotation
        Dim TempEaseSoftBarcodeSymbology As EaseSoftBarcode.Symbology

        ' Index order must match ComboBox_Rotation's items; with nothing selected, rotation is
        ' zero degrees.
        Select Case ComboBox_Rotation.SelectedIndex
            Case 0
                TempRotation = EaseSoftBarcode.Rotation.Zero_Degree
            Case 1
                TempRotation = EaseSoftBarcode.Rotation.Ninety_Degrees
            Case 2
                TempRotation = EaseSoftBarcode.Rotation.One_Hundred_Eighty_Degrees
            Case 3
                TempRotation = EaseSoftBarcode.Rotation.Two_Hundred_Seventy_Degrees
            Case Else
                TempRotation = EaseSoftBarcode.Rotation.Zero_Degree
        End Select

        'Set EaseSoftBarcodeSymbology 
        Select Case ComboBox_Symbology.SelectedIndex
            Case 0
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.Code39
            Case 1
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.Code39_FullASCII
            Case 2
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.Code93
            Case 3
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.UPCA
            Case 4
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.EAN13
            Case 5
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.EAN8
            Case 6
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.UPCE
            Case 7
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.BOOKLAND
            Case 8
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.CODE128
            Case 9
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.UCC128
            Case 10
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.INDUST2Of5
            Case 11
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.Interleaved2of5
            Case 12
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.CODE11
            Case 13
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.CODABAR
            Case 14
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.MSIPlessey
            Case 15
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.PostNet
            Case 16
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.PDF_417
            Case 17
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.DATAMATRIX
            Case Else
                TempEaseSoftBarcodeSymbology = EaseSoftBarcode.Symbology.Code39
        End Select
        EaseWinControl1.SymbologyID = TempEaseSoftBarcodeSymbology
        EaseWinControl1.TextToEncode = TextBox_Text.Text
        ' All parsing shares one Try with an empty Catch, so the first bad entry stops the rest
        ' without a message. For example, if the ratio text is "abc", the font is already set, but
        ' ratio, DPI, size, bar and margin settings keep their previous values.
        Try
            FontSize = Convert.ToInt32(TextBox_Fontsize.Text)
            ' Only the text before the first comma is used as the family name, so "Arial, Bold"
            ' gives "Arial" at FontSize points.
            EaseWinControl1.Font = New System.Drawing.Font(ComboBox_Fontname.Text.Split(","c)(0), FontSize)
            EaseWinControl1.Ratio = Convert.ToInt32(TextBox_Ratio.Text)
            EaseWinControl1.ResolutionDPI = Convert.ToInt32(TextBox_Resolutiondpi.Text)
            EaseWinControl1.Height = Convert.ToInt32(TextBox_Height.Text)
            EaseWinControl1.Width = Convert.ToInt32(TextBox_Width.Text)
            EaseWinControl1.BarHeight = Convert.ToDouble(TextBox_Barheight.Text)
            EaseWinControl1.NarrowBarWidth = Convert.ToDouble(TextBox_Narrowbarwidth.Text)
            EaseWinControl1.TopMargin = Convert.ToDouble(TextBox_Topmargin.Text)
            EaseWinControl1.LeftMargin = Convert.ToDouble(TextBox_Leftmargin.Text)
            EaseWinControl1.TextMargin = Convert.ToDouble(TextBox_Textmargin.Text)
            EaseWinControl1.TopCommentTopMargin = Convert.ToDouble(TextBox_Topcommenttopmargin.Text)
            EaseWinControl1.TopCommentLeftMargin = Convert.ToDouble(TextBox_Topcommentleftmargin.Text)
        Catch
        End Try

        ' These assignments sit outside the Try, so they apply even when parsing above fails. A
        ' name that Color.FromName does not recognise gives a color whose ARGB parts are all zero.
        EaseWinControl1.ForeColor = System.Drawing.Color.FromName(ComboBox_Forecolor.Text)
        EaseWinControl1.BackColor = System.Drawing.Color.FromName(ComboBox_Backcolor.Text)
        EaseWinControl1.ShowText = CheckBox_Showhrtext.Checked
        EaseWinControl1.AddCheckDigit = CheckBox_Addcheckdigit.Checked
        EaseWinControl1.AddCheckDigitToText = CheckBox_Addcheckdigittotext.Checked
        EaseWinControl1.Rotation = TempRotation
        EaseWinControl1.TopComment = TextBox_Topcomment.Text
    End Sub

End Class
