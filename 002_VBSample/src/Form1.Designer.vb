Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Printpreview As System.Windows.Forms.Button
    Friend WithEvents Button_Print As System.Windows.Forms.Button
    Friend WithEvents Button_Copytoclipboard As System.Windows.Forms.Button
    Friend WithEvents TextBox_Path As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Format As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Create As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Symbology As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Text As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Height As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Width As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Barheight As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Narrowbarwidth As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Forecolor As System.Windows.Forms.ComboBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ComboBox_Backcolor As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fontname As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Fontsize As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ratio As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Topcomment As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Topcommentleftmargin As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Topcommenttopmargin As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Showhrtext As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Addcheckdigit As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Addcheckdigittotext As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_Rotation As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Resolutiondpi As System.Windows.Forms.TextBox
    Friend WithEvents EaseWinControl1 As EaseSoftBarcode.EaseWinControl
    Friend WithEvents TextBox_Topmargin As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Textmargin As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Leftmargin As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.EaseWinControl1 = New EaseSoftBarcode.EaseWinControl()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ComboBox_Rotation = New System.Windows.Forms.ComboBox()
        Me.TextBox_Resolutiondpi = New System.Windows.Forms.TextBox()
        Me.CheckBox_Addcheckdigittotext = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Addcheckdigit = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Showhrtext = New System.Windows.Forms.CheckBox()
        Me.TextBox_Textmargin = New System.Windows.Forms.TextBox()
        Me.TextBox_Leftmargin = New System.Windows.Forms.TextBox()
        Me.TextBox_Topmargin = New System.Windows.Forms.TextBox()
        Me.TextBox_Topcommenttopmargin = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox_Topcommentleftmargin = New System.Windows.Forms.TextBox()
        Me.TextBox_Topcomment = New System.Windows.Forms.TextBox()
        Me.TextBox_Ratio = New System.Windows.Forms.TextBox()
        Me.TextBox_Fontsize = New System.Windows.Forms.TextBox()
        Me.ComboBox_Fontname = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Backcolor = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Forecolor = New System.Windows.Forms.ComboBox()
        Me.TextBox_Narrowbarwidth = New System.Windows.Forms.TextBox()
        Me.TextBox_Barheight = New System.Windows.Forms.TextBox()
        Me.TextBox_Width = New System.Windows.Forms.TextBox()
        Me.TextBox_Height = New System.Windows.Forms.TextBox()
        Me.TextBox_Text = New System.Windows.Forms.TextBox()
        Me.ComboBox_Symbology = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Printpreview = New System.Windows.Forms.Button()
        Me.Button_Print = New System.Windows.Forms.Button()
        Me.Button_Copytoclipboard = New System.Windows.Forms.Button()
        Me.TextBox_Path = New System.Windows.Forms.TextBox()
        Me.ComboBox_Format = New System.Windows.Forms.ComboBox()
        Me.Button_Create = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Panel1.Controls.Add(Me.EaseWinControl1)
        Me.Panel1.Location = New System.Drawing.Point(24, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 168)
        Me.Panel1.TabIndex = 0
        '
        'EaseWinControl1
        '
        Me.EaseWinControl1.BarHeight = 1000
        Me.EaseWinControl1.DataMatrixModuleSize = CType(23, Byte)
        Me.EaseWinControl1.LeftMargin = 200
        Me.EaseWinControl1.Location = New System.Drawing.Point(208, 8)
        Me.EaseWinControl1.Name = "EaseWinControl1"
        Me.EaseWinControl1.NarrowBarWidth = 10
        Me.EaseWinControl1.PDFAspectRatio = 1
        Me.EaseWinControl1.PDFModuleHeight = 30
        Me.EaseWinControl1.PDFModuleWidth = 10
        Me.EaseWinControl1.Size = New System.Drawing.Size(240, 150)
        Me.EaseWinControl1.TabIndex = 0
        Me.EaseWinControl1.TextAlignment = EaseSoftBarcode.TextAlignment.Left
        Me.EaseWinControl1.TextMargin = 0
        Me.EaseWinControl1.TopCommentLeftMargin = 0
        Me.EaseWinControl1.TopCommentTopMargin = 0
        Me.EaseWinControl1.TopMargin = 200
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel2.Controls.Add(Me.ComboBox_Rotation)
        Me.Panel2.Controls.Add(Me.TextBox_Resolutiondpi)
        Me.Panel2.Controls.Add(Me.CheckBox_Addcheckdigittotext)
        Me.Panel2.Controls.Add(Me.CheckBox_Addcheckdigit)
        Me.Panel2.Controls.Add(Me.CheckBox_Showhrtext)
        Me.Panel2.Controls.Add(Me.TextBox_Textmargin)
        Me.Panel2.Controls.Add(Me.TextBox_Leftmargin)
        Me.Panel2.Controls.Add(Me.TextBox_Topmargin)
        Me.Panel2.Controls.Add(Me.TextBox_Topcommenttopmargin)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.TextBox_Topcommentleftmargin)
        Me.Panel2.Controls.Add(Me.TextBox_Topcomment)
        Me.Panel2.Controls.Add(Me.TextBox_Ratio)
        Me.Panel2.Controls.Add(Me.TextBox_Fontsize)
        Me.Panel2.Controls.Add(Me.ComboBox_Fontname)
        Me.Panel2.Controls.Add(Me.ComboBox_Backcolor)
        Me.Panel2.Controls.Add(Me.ComboBox_Forecolor)
        Me.Panel2.Controls.Add(Me.TextBox_Narrowbarwidth)
        Me.Panel2.Controls.Add(Me.TextBox_Barheight)
        Me.Panel2.Controls.Add(Me.TextBox_Width)
        Me.Panel2.Controls.Add(Me.TextBox_Height)
        Me.Panel2.Controls.Add(Me.TextBox_Text)
        Me.Panel2.Controls.Add(Me.ComboBox_Symbology)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel2.Location = New System.Drawing.Point(24, 216)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(696, 280)
        Me.Panel2.TabIndex = 1
        '
        'ComboBox_Rotation
        '
        Me.ComboBox_Rotation.Items.AddRange(New Object() {"Zero_Degree", "90_Degree", "180_Degree", "270_Degree"})
        Me.ComboBox_Rotation.Location = New System.Drawing.Point(536, 224)
        Me.ComboBox_Rotation.Name = "ComboBox_Rotation"
        Me.ComboBox_Rotation.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox_Rotation.TabIndex = 45
        Me.ComboBox_Rotation.Text = "Zero_Degree"
        '
        'TextBox_Resolutiondpi
        '
        Me.TextBox_Resolutiondpi.Location = New System.Drawing.Point(536, 248)
        Me.TextBox_Resolutiondpi.Name = "TextBox_Resolutiondpi"
        Me.TextBox_Resolutiondpi.TabIndex = 44
        Me.TextBox_Resolutiondpi.Text = "300"
        '
        'CheckBox_Addcheckdigittotext
        '
        Me.CheckBox_Addcheckdigittotext.Checked = True
        Me.CheckBox_Addcheckdigittotext.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Addcheckdigittotext.Location = New System.Drawing.Point(536, 200)
        Me.CheckBox_Addcheckdigittotext.Name = "CheckBox_Addcheckdigittotext"
        Me.CheckBox_Addcheckdigittotext.TabIndex = 42
        '
        'CheckBox_Addcheckdigit
        '
        Me.CheckBox_Addcheckdigit.Checked = True
        Me.CheckBox_Addcheckdigit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Addcheckdigit.Location = New System.Drawing.Point(536, 176)
        Me.CheckBox_Addcheckdigit.Name = "CheckBox_Addcheckdigit"
        Me.CheckBox_Addcheckdigit.TabIndex = 41
        '
        'CheckBox_Showhrtext
        '
        Me.CheckBox_Showhrtext.Checked = True
        Me.CheckBox_Showhrtext.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Showhrtext.Location = New System.Drawing.Point(536, 152)
        Me.CheckBox_Showhrtext.Name = "CheckBox_Showhrtext"
        Me.CheckBox_Showhrtext.TabIndex = 40
        '
        'TextBox_Textmargin
        '
        Me.TextBox_Textmargin.Location = New System.Drawing.Point(536, 128)
        Me.TextBox_Textmargin.Name = "TextBox_Textmargin"
        Me.TextBox_Textmargin.TabIndex = 39
        Me.TextBox_Textmargin.Text = "0"
        '
        'TextBox_Leftmargin
        '
        Me.TextBox_Leftmargin.Location = New System.Drawing.Point(536, 104)
        Me.TextBox_Leftmargin.Name = "TextBox_Leftmargin"
        Me.TextBox_Leftmargin.TabIndex = 38
        Me.TextBox_Leftmargin.Text = "200"
        '
        'TextBox_Topmargin
        '
        Me.TextBox_Topmargin.Location = New System.Drawing.Point(536, 80)
        Me.TextBox_Topmargin.Name = "TextBox_Topmargin"
        Me.TextBox_Topmargin.TabIndex = 37
        Me.TextBox_Topmargin.Text = "200"
        '
        'TextBox_Topcommenttopmargin
        '
        Me.TextBox_Topcommenttopmargin.Location = New System.Drawing.Point(536, 56)
        Me.TextBox_Topcommenttopmargin.Name = "TextBox_Topcommenttopmargin"
        Me.TextBox_Topcommenttopmargin.TabIndex = 36
        Me.TextBox_Topcommenttopmargin.Text = "0"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(368, 254)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "ResolutionDPI"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(368, 232)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 34
        Me.Label22.Text = "Rotation"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(368, 208)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(128, 23)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "AddCheckDigitToText"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(368, 184)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Add CheckDigit"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(368, 160)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Show HR Text"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(368, 136)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 23)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "HR Text Top Margin"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(368, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "BarcodeLeftMargin"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(368, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(128, 23)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "BarcodeTopMargin"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(368, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(144, 23)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "TopCommentTopMargin"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(368, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 23)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "TopCommentLeftMargin"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(368, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Top Comment"
        '
        'TextBox_Topcommentleftmargin
        '
        Me.TextBox_Topcommentleftmargin.Location = New System.Drawing.Point(536, 32)
        Me.TextBox_Topcommentleftmargin.Name = "TextBox_Topcommentleftmargin"
        Me.TextBox_Topcommentleftmargin.TabIndex = 23
        Me.TextBox_Topcommentleftmargin.Text = "0"
        '
        'TextBox_Topcomment
        '
        Me.TextBox_Topcomment.Location = New System.Drawing.Point(536, 8)
        Me.TextBox_Topcomment.Name = "TextBox_Topcomment"
        Me.TextBox_Topcomment.TabIndex = 22
        Me.TextBox_Topcomment.Text = ".Net Barcode Control"
        '
        'TextBox_Ratio
        '
        Me.TextBox_Ratio.Location = New System.Drawing.Point(136, 249)
        Me.TextBox_Ratio.Name = "TextBox_Ratio"
        Me.TextBox_Ratio.TabIndex = 21
        Me.TextBox_Ratio.Text = "3"
        '
        'TextBox_Fontsize
        '
        Me.TextBox_Fontsize.Location = New System.Drawing.Point(136, 232)
        Me.TextBox_Fontsize.Name = "TextBox_Fontsize"
        Me.TextBox_Fontsize.TabIndex = 20
        Me.TextBox_Fontsize.Text = "10"
        '
        'ComboBox_Fontname
        '
        Me.ComboBox_Fontname.Items.AddRange(New Object() {"Times New Roman", "Arial, Helvetica, sans-serif", "Arial", "Verdana"})
        Me.ComboBox_Fontname.Location = New System.Drawing.Point(136, 208)
        Me.ComboBox_Fontname.Name = "ComboBox_Fontname"
        Me.ComboBox_Fontname.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox_Fontname.TabIndex = 19
        Me.ComboBox_Fontname.Text = "Times New Roman"
        '
        'ComboBox_Backcolor
        '
        Me.ComboBox_Backcolor.Items.AddRange(New Object() {"White", "Blue", "Yellow", "Red", "Gray", "Green"})
        Me.ComboBox_Backcolor.Location = New System.Drawing.Point(136, 184)
        Me.ComboBox_Backcolor.Name = "ComboBox_Backcolor"
        Me.ComboBox_Backcolor.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox_Backcolor.TabIndex = 18
        Me.ComboBox_Backcolor.Text = "White"
        '
        'ComboBox_Forecolor
        '
        Me.ComboBox_Forecolor.Items.AddRange(New Object() {"White", "Blue", "Yellow", "Red", "Gray", "Green"})
        Me.ComboBox_Forecolor.Location = New System.Drawing.Point(136, 160)
        Me.ComboBox_Forecolor.Name = "ComboBox_Forecolor"
        Me.ComboBox_Forecolor.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox_Forecolor.TabIndex = 17
        Me.ComboBox_Forecolor.Text = "Black"
        '
        'TextBox_Narrowbarwidth
        '
        Me.TextBox_Narrowbarwidth.Location = New System.Drawing.Point(136, 136)
        Me.TextBox_Narrowbarwidth.Name = "TextBox_Narrowbarwidth"
        Me.TextBox_Narrowbarwidth.TabIndex = 16
        Me.TextBox_Narrowbarwidth.Text = "13"
        '
        'TextBox_Barheight
        '
        Me.TextBox_Barheight.Location = New System.Drawing.Point(136, 112)
        Me.TextBox_Barheight.Name = "TextBox_Barheight"
        Me.TextBox_Barheight.TabIndex = 15
        Me.TextBox_Barheight.Text = "1000"
        '
        'TextBox_Width
        '
        Me.TextBox_Width.Location = New System.Drawing.Point(136, 88)
        Me.TextBox_Width.Name = "TextBox_Width"
        Me.TextBox_Width.TabIndex = 14
        Me.TextBox_Width.Text = "240"
        '
        'TextBox_Height
        '
        Me.TextBox_Height.Location = New System.Drawing.Point(136, 64)
        Me.TextBox_Height.Name = "TextBox_Height"
        Me.TextBox_Height.TabIndex = 13
        Me.TextBox_Height.Text = "150"
        '
        'TextBox_Text
        '
        Me.TextBox_Text.Location = New System.Drawing.Point(136, 40)
        Me.TextBox_Text.Name = "TextBox_Text"
        Me.TextBox_Text.TabIndex = 12
        Me.TextBox_Text.Text = "1234567890"
        '
        'ComboBox_Symbology
        '
        Me.ComboBox_Symbology.Items.AddRange(New Object() {"Code 39", "Code 39 FULL ASCII", "Code 93", "UPC-A", "EAN 13", "EAN 8", "UPC-E", "BOOKLAND", "CODE 128", "UCC/EAN 128", "INDUSTRIAL 2 OF 5", "INTERLEAVED 2 OF 5", "CODE  11", "CODABAR", "MSI-PLESSEY", "Postnet", "PDF417", "DataMatrix"})
        Me.ComboBox_Symbology.Location = New System.Drawing.Point(136, 16)
        Me.ComboBox_Symbology.Name = "ComboBox_Symbology"
        Me.ComboBox_Symbology.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox_Symbology.TabIndex = 11
        Me.ComboBox_Symbology.Text = "Code 39"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(24, 256)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Bar Ratio"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(24, 232)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "FontSize"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(24, 208)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "FontName"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Bar Height"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "BackColor"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "NarrowBarWidth"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Height(Pixel)"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "ForeColor"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Width(Pixel)"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "TextToEncode"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Symbology"
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(200, 192)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.TabIndex = 2
        Me.Button_Save.Text = "Save"
        '
        'Button_Printpreview
        '
        Me.Button_Printpreview.Location = New System.Drawing.Point(312, 192)
        Me.Button_Printpreview.Name = "Button_Printpreview"
        Me.Button_Printpreview.Size = New System.Drawing.Size(80, 23)
        Me.Button_Printpreview.TabIndex = 3
        Me.Button_Printpreview.Text = "PrintPreview"
        '
        'Button_Print
        '
        Me.Button_Print.Location = New System.Drawing.Point(440, 192)
        Me.Button_Print.Name = "Button_Print"
        Me.Button_Print.TabIndex = 4
        Me.Button_Print.Text = "Print"
        '
        'Button_Copytoclipboard
        '
        Me.Button_Copytoclipboard.Location = New System.Drawing.Point(584, 192)
        Me.Button_Copytoclipboard.Name = "Button_Copytoclipboard"
        Me.Button_Copytoclipboard.Size = New System.Drawing.Size(112, 23)
        Me.Button_Copytoclipboard.TabIndex = 5
        Me.Button_Copytoclipboard.Text = "Copy To Clipboard"
        '
        'TextBox_Path
        '
        Me.TextBox_Path.Location = New System.Drawing.Point(24, 192)
        Me.TextBox_Path.Name = "TextBox_Path"
        Me.TextBox_Path.TabIndex = 6
        Me.TextBox_Path.Text = "c:\\test.jpg"
        '
        'ComboBox_Format
        '
        Me.ComboBox_Format.Items.AddRange(New Object() {"Bmp", "Emf", "Gif", "Jpeg", "Png", "Tiff", "Wmf"})
        Me.ComboBox_Format.Location = New System.Drawing.Point(128, 192)
        Me.ComboBox_Format.Name = "ComboBox_Format"
        Me.ComboBox_Format.Size = New System.Drawing.Size(64, 21)
        Me.ComboBox_Format.TabIndex = 7
        Me.ComboBox_Format.Text = "Jpeg"
        '
        'Button_Create
        '
        Me.Button_Create.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button_Create.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Create.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_Create.Location = New System.Drawing.Point(24, 504)
        Me.Button_Create.Name = "Button_Create"
        Me.Button_Create.Size = New System.Drawing.Size(696, 32)
        Me.Button_Create.TabIndex = 8
        Me.Button_Create.Text = "Click Here To Create New Barcode"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(44, 58)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ClientSize = New System.Drawing.Size(744, 542)
        Me.Controls.Add(Me.Button_Create)
        Me.Controls.Add(Me.ComboBox_Format)
        Me.Controls.Add(Me.TextBox_Path)
        Me.Controls.Add(Me.Button_Copytoclipboard)
        Me.Controls.Add(Me.Button_Print)
        Me.Controls.Add(Me.Button_Printpreview)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form1"
        Me.Text = "EaseSoft Barcode Control Demo"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
