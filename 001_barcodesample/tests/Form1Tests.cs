/*
 * Tests that drive Form1 through reflection on its private fields: they set control text, pick
 * list entries and press buttons, then check the EaseWinControl's properties or the pictures it
 * renders. Pictures are checked by decoding them with ZXing or by measuring bar widths pixel by
 * pixel along one row. Buttons that open modal windows are handled by a WinForms timer that closes
 * the window from inside the modal message loop. The assembly attribute runs the tests one at a
 * time. Some tests also need outside tools: a default printer that writes PDFs under $HOME/PDF,
 * pdftoppm and xclip.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using EaseSoftBarcode;
using Xunit;
using ZXing;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace barcodesample.Tests
{
	// Each test drives the sample's own Form1 as a user would: it types into the fields, picks list
	// entries and presses the buttons.
	public class Form1Tests : IDisposable
	{
		/// <summary>
		/// xUnit builds a new instance of the class for each test, so every test starts from a
		/// fresh Form1 with its designer defaults.
		/// </summary>
		readonly Form1 form = new Form1();

		public Form1Tests()
		{
			// A button's PerformClick does nothing until the form is shown.
			form.Show();
		}

		public void Dispose()
		{
			form.Dispose();
		}

		T Field<T>(string name)
		{
			// GetField returns null for a misspelled name, which ends in a NullReferenceException,
			// and a wrong T throws InvalidCastException.
			return (T)typeof(Form1).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);
		}

		void Type(string box, string text)
		{
			Field<Control>(box).Text = text;
		}

		void Pick(string box, int index)
		{
			// Setting SelectedIndex raises the list's change event; an index outside the items
			// throws ArgumentOutOfRangeException.
			Field<ComboBox>(box).SelectedIndex = index;
		}

		void Press(string button)
		{
			// The click handler runs on this thread, so a modal window it opens blocks here until
			// it is closed; Dialog and Preview rely on this.
			Field<Button>(button).PerformClick();
		}

		EaseWinControl Barcode
		{
			get { return Field<EaseWinControl>("easeWinControl1"); }
		}

		// Creates a barcode with nothing drawn beside it, as the decoder wants it.
		Bitmap Create(int symbology, string text)
		{
			Type("textBox_Topcomment", "");
			Pick("comboBox_Showtext", 1);
			Pick("comboBox_Symbology", symbology);
			Type("textBox_Text", text);
			Press("button_Createbarcode");
			// Picture renders a new bitmap on each read, so this is a snapshot of the control just
			// after the click.
			return Barcode.Picture;
		}

		static Result Decode(Bitmap picture)
		{
			var reader = new BarcodeReader { AutoRotate = true };
			reader.Options.TryHarder = true;
			// PureBarcode expects nothing but the symbol in the image, which is why Create blanks
			// the top comment and the shown text.
			reader.Options.PureBarcode = true;
			// Extended mode turns Full ASCII pairs back into single characters, as entry 1 ("Ab!")
			// needs.
			reader.Options.UseCode39ExtendedMode = true;
			reader.Options.PossibleFormats = new[] { BarcodeFormat.All_1D, BarcodeFormat.MSI, BarcodeFormat.PDF_417, BarcodeFormat.DATA_MATRIX };
			return reader.Decode(picture);
		}

		// The widths of the bars and spaces across one row, from the first bar to the last.
		static string Widths(Bitmap picture, int y)
		{
			var dark = Enumerable.Range(0, picture.Width).Select(x => picture.GetPixel(x, y).GetBrightness() < 0.5f).ToList();
			// On a row with no dark pixel first is -1, the loop condition fails at once and the
			// result is "".
			int first = dark.IndexOf(true), last = dark.LastIndexOf(true);
			string runs = "";
			// A run is counted from 1 and reset to 0 when the next pixel differs, so the loop's
			// run++ starts the next run at 1. For dark, dark, light, dark the result is "211".
			// Widths are joined without separators, so "96" is a single run of 96.
			for (int x = first, run = 1; first >= 0 && x <= last; x++, run++)
				if (x == last || dark[x] != dark[x + 1])
				{
					runs += run;
					run = 0;
				}
			return runs;
		}

		// Presses the button and closes from a timer the dialog that it opens, which it returns.
		Form Dialog(string button)
		{
			Form opened = null;
			var timer = new Timer { Interval = 500 };
			// The tick fires inside the modal loop that Press starts; stopping first makes it run
			// once. The dialog is taken to be the last visible open form other than the test's
			// form.
			timer.Tick += delegate
			{
				timer.Stop();
				opened = Application.OpenForms.Cast<Form>().LastOrDefault(f => f != form && f.Visible);
				opened?.Close();
			};
			timer.Start();
			Press(button);
			return opened;
		}

		[Fact]
		public void Start_OpensWithTheDesignerDefaultsAndTheControlInItsPanel()
		{
			var defaults = new[]
			{
				("comboBox_Symbology", "Code 39"), ("textBox_Text", "123456789"), ("textBox_Height", "150"), ("textBox_Width", "240"),
				("textBox_Barheight", "1000"), ("textBox_Narrowbarwidth", "13"), ("comboBox_Forecolor", "Black"), ("comboBox_Backcolor", "White"),
				("comboBox_Fontname", "Times New Roman"), ("textBox_Fontsize", "10"), ("textBox_Ratio", "3"), ("textBox_Topcomment", "ASP.NET Control Demo"),
				("textBox_Topcommentleftmargin", "0"), ("textBox_Topcommenttopmargin", "0"), ("textBox_Topmargin", "200"), ("textBox_Leftmargin", "200"),
				("textBox_Textmargin", "0"), ("comboBox_Showtext", "True"), ("comboBox_Addcheckdigit", "True"), ("comboBox_Addcheckdigittotext", "True"),
				("comboBox_Rotation", "Zero_Degree"), ("textBox_Resolution", "300"), ("textBox_Path", @"c:\test.jpg"), ("comboBox_Format", "Jpeg "),
			};
			foreach (var (name, text) in defaults)
				Assert.Equal(text, Field<Control>(name).Text);
			Assert.True(Barcode.Visible);
			Assert.Same(Field<GroupBox>("groupBox2"), Barcode.Parent);
			Assert.Equal(1000, Barcode.BarHeight);
		}

		[Fact]
		public void Create_EachSymbologyThatZXingReads_DecodesToItsText()
		{
			// Index 1 turns the extra check character off, so Code 39 and the other optional
			// checks don't change the expected text.
			Pick("comboBox_Addcheckdigit", 1);
			// The first number is the position in comboBox_Symbology. Short UPC/EAN texts get
			// their check digit from Mod10. For "01234567890" the weighted sum is 85 and (10 - 5)
			// % 10 gives 5.
			var cases = new[]
			{
				(0, "CODE39-1", BarcodeFormat.CODE_39, "CODE39-1"), (1, "Ab!", BarcodeFormat.CODE_39, "Ab!"), (2, "CODE93", BarcodeFormat.CODE_93, "CODE93"),
				(3, "01234567890", BarcodeFormat.UPC_A, "012345678905"), (4, "590123412345", BarcodeFormat.EAN_13, "5901234123457"),
				(5, "9638507", BarcodeFormat.EAN_8, "96385074"), (6, "0123456", BarcodeFormat.UPC_E, "01234565"),
				(7, "030640615", BarcodeFormat.EAN_13, "9780306406157"), (8, "Code 128", BarcodeFormat.CODE_128, "Code 128"),
				(9, "0112345678901231", BarcodeFormat.CODE_128, "0112345678901231"), (11, "123456", BarcodeFormat.ITF, "123456"),
				(13, "40156", BarcodeFormat.CODABAR, "40156"), (14, "1234567", BarcodeFormat.MSI, "1234567"),
				(15, "PDF417 text", BarcodeFormat.PDF_417, "PDF417 text"), (16, "DataMatrix text", BarcodeFormat.DATA_MATRIX, "DataMatrix text"),
			};
			foreach (var (symbology, text, format, expected) in cases)
			{
				var result = Decode(Create(symbology, text));
				Assert.True(result != null, "entry " + symbology + " does not decode");
				Assert.Equal((format, expected), (result.BarcodeFormat, result.Text));
				// ]C1 means the Code 128 symbol starts with FNC1, which is what the GS1 hint for
				// this entry produces.
				if (symbology == 9)
					Assert.Equal("]C1", result.ResultMetadata[ResultMetadataType.SYMBOLOGY_IDENTIFIER]);
			}
		}

		[Fact]
		public void Create_AddCheckDigit_AddsCode39sModulo43CheckCharacterOrNot()
		{
			// Default check digit on: the indexes of 1 to 9 sum to 45, 45 % 43 is 2, so "2" is
			// appended.
			Assert.Equal("1234567892", Decode(Create(0, "123456789")).Text);
			Pick("comboBox_Addcheckdigit", 1);
			Assert.Equal("123456789", Decode(Create(0, "123456789")).Text);
		}

		[Fact]
		public void Create_TextThatTheSymbologyRefuses_DrawsNoBars()
		{
			// The encoder rejects letters for EAN-13. Render catches the exception and draws its
			// message instead of bars.
			var picture = Create(4, "ABC");
			Assert.Null(Decode(picture));
			// With the default margins the bars would span rows 19 to 115 (200 and 1000
			// thousandths at 96 per inch), so row 60 lies inside them.
			Assert.Equal("", Widths(picture, 60));
		}

		[Fact]
		public void Create_FieldThatIsNotANumber_StopsTheConversionsButNotTheColours()
		{
			int width = Barcode.Width;
			Type("textBox_Ratio", "2");
			Type("textBox_Height", "tall");
			Type("textBox_Width", "300");
			Pick("comboBox_Forecolor", 1);
			Type("comboBox_Backcolor", "NoSuchColour");
			Press("button_Createbarcode");
			Assert.Equal(2, Barcode.Ratio);
			Assert.Equal(width, Barcode.Width);
			Assert.Equal(Color.Blue.ToArgb(), Barcode.ForeColor.ToArgb());
			// An unknown colour name yields ARGB 0. The control accepts it as a BackColor because
			// it sets SupportsTransparentBackColor.
			Assert.Equal(0, Barcode.BackColor.ToArgb());
		}

		[Fact]
		public void Create_RotatedNinetyDegrees_TurnsThePictureAndStillDecodes()
		{
			Type("textBox_Width", "150");
			Type("textBox_Height", "240");
			Pick("comboBox_Rotation", 1);
			// Render lays the drawing out at 240 x 150, then RotateFlip turns it into 150 x 240.
			var picture = Create(8, "Turned");
			// The bars lie across: this row runs along one bar, as long as the bars are high.
			Assert.Equal(new Size(150, 240), picture.Size);
			// 1000 thousandths at 96 pixels an inch is 96 pixels.
			Assert.Equal("96", Widths(picture, 60));
			Assert.Equal("Turned", Decode(picture).Text);
		}

		[Fact]
		public void Create_Industrial2of5AndCode11_DrawTheirSpecificationsPatterns()
		{
			// One pixel narrow, three wide: start, the digit 1, stop; Code 11 adds its C check digit.
			Pick("comboBox_Addcheckdigit", 1);
			// A 13-thousandths narrow bar rounds to 1 pixel and wide is ratio 3 times that. Each
			// Industrial element is followed by a narrow space, so the start "110" reads
			// 3,1,3,1,1,1.
			Assert.Equal("313111" + "3111111131" + "31113", Widths(Create(10, "1"), 60));
			// The C check of "1" is weight 1 times value 1 mod 11, which is "1". There is no K
			// below 10 characters.
			Assert.Equal("11331" + "1" + "31113" + "1" + "31113" + "1" + "11331", Widths(Create(12, "1"), 60));
		}

		[Fact]
		public void Save_WritesThePictureInEachListedFormat()
		{
			Press("button_Createbarcode");
			string path = Path.GetTempFileName();
			Type("textBox_Path", path);
			// Emf and Wmf have no encoder and come out as PNG; the trailing blank item saves as Bmp.
			var magic = new[] { "424D", "89504E47", "47494638", "FFD8FF", "89504E47", "49492A00", "89504E47", "424D" };
			for (int i = 0; i < magic.Length; i++)
			{
				Pick("comboBox_Format", i);
				Press("button_save");
				byte[] file = File.ReadAllBytes(path);
				// BitConverter separates bytes with hyphens. StartsWith allows prefixes shorter
				// than four bytes.
				Assert.StartsWith(magic[i], BitConverter.ToString(file, 0, 4).Replace("-", ""));
				using (var image = new Bitmap(new MemoryStream(file)))
					Assert.Equal(new Size(240, 150), image.Size);
			}
			File.Delete(path);
		}

		[Fact]
		public void Save_ToAFolderThatDoesNotExist_ShowsTheErrorAndTheWindowStaysOpen()
		{
			Press("button_Createbarcode");
			Type("textBox_Path", Path.Combine(Path.GetTempPath(), "no such folder", "test.jpg"));
			// The form's save failure surfaces as a window that Dialog finds and closes.
			Assert.NotNull(Dialog("button_save"));
			Assert.True(form.Visible);
		}

		// Presses PrintPreview and closes the dialog from a timer, after whileOpen has run.
		void Preview(Action whileOpen)
		{
			var timer = new Timer { Interval = 500 };
			timer.Tick += delegate
			{
				timer.Stop();
				whileOpen();
				Field<PrintPreviewDialog>("printPreviewDialog1").Close();
			};
			timer.Start();
			Press("button_printpreview");
		}

		[Fact]
		public void PrintPreview_ShowsThePageWithTheBarcodeAt40By100()
		{
			Create(8, "Preview");
			Bitmap page = null;
			Preview(delegate
			{
				var controller = Field<PrintDocument>("printDocument1").PrintController;
				// During the preview the document's controller keeps the PreviewPrintController in
				// the private field underlyingController. The first page image is copied before
				// the dialog is closed.
				var preview = (PreviewPrintController)controller.GetType().GetField("underlyingController", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(controller);
				page = new Bitmap(preview.GetPreviewPageInfo()[0].Image);
			});
			// The page has a pixel for each hundredth of an inch; the bars begin 19 pixels into the picture.
			Assert.Equal("Preview", Decode(page.Clone(new Rectangle(40, 100, 400, 300), page.PixelFormat)).Text);
		}

		[Fact]
		public void Print_AfterAPreview_SendsThePageToTheDefaultPrinter()
		{
			Create(8, "Printed");
			Preview(delegate { });
			// HOME must be set, or Path.Combine throws ArgumentNullException.
			string folder = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF");
			// One second back allows for coarse file timestamps.
			DateTime start = DateTime.Now.AddSeconds(-1);
			Press("button_print");
			string pdf = null;
			// The loop polls every half second for up to 60 seconds for a PDF written after the
			// press.
			for (var watch = Stopwatch.StartNew(); pdf == null && watch.Elapsed.TotalSeconds < 60; System.Threading.Thread.Sleep(500))
				pdf = Directory.Exists(folder) ? Directory.GetFiles(folder, "*.pdf").FirstOrDefault(f => File.GetLastWriteTime(f) > start) : null;
			Assert.NotNull(pdf);
			System.Threading.Thread.Sleep(1000);
			string png = Path.Combine(Path.GetTempPath(), "printed");
			// -singlefile makes pdftoppm write png + ".png" with no page number.
			Process.Start("pdftoppm", "-r 300 -png -singlefile \"" + pdf + "\" " + png).WaitForExit();
			// At 300 dots an inch the picture stands 120 and 300 dots in.
			using (var page = new Bitmap(png + ".png"))
				Assert.Equal("Printed", Decode(page.Clone(new Rectangle(120, 300, 1000, 600), page.PixelFormat)).Text);
		}

		[Fact]
		public void CopyToClipboard_AnotherProgramPastesThePicture()
		{
			Create(8, "Copied");
			Press("button1");
			// The form takes the X selection while it pumps its messages, as it does at any time.
			for (var watch = Stopwatch.StartNew(); watch.ElapsedMilliseconds < 500; )
				Application.DoEvents();
			var xclip = Process.Start(new ProcessStartInfo("xclip", "-selection clipboard -t BITMAP -o") { RedirectStandardOutput = true, UseShellExecute = false });
			var output = new MemoryStream();
			// The output is read asynchronously while the UI thread keeps pumping below, since
			// xclip only gets data when the form answers its request.
			var copying = xclip.StandardOutput.BaseStream.CopyToAsync(output);
			for (var watch = Stopwatch.StartNew(); !xclip.HasExited && watch.Elapsed.TotalSeconds < 20; )
				Application.DoEvents();
			copying.Wait();
			byte[] data = output.ToArray();
			// The serialized Bitmap holds the picture as PNG data.
			int png = Enumerable.Range(0, Math.Max(0, data.Length - 3)).FirstOrDefault(i => data[i] == 0x89 && data[i + 1] == 'P' && data[i + 2] == 'N' && data[i + 3] == 'G');
			Assert.True(png > 0, "no PNG data among " + data.Length + " bytes");
			using (var picture = new Bitmap(new MemoryStream(data, png, data.Length - png)))
				Assert.Equal("Copied", Decode(picture).Text);
		}
	}
}
