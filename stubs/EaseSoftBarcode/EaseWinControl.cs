// Stand-in for the EaseSoftBarcode barcode control, which can't be had here. It holds only the
// members that the two sample forms use, and draws real barcodes: ZXing.Net encodes the
// symbologies that it writes, and Industrial 2 of 5, Code 11 and Postnet are written here from
// their public specifications. Lengths are in thousandths of an inch, drawn at 96 pixels an inch.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using ZXing;
using ZXing.OneD;
using ZXing.PDF417.Internal;

namespace EaseSoftBarcode
{
	// Each symbology is one value under the names of both sample forms.
	public enum Symbology
	{
		Code_39, Code39 = Code_39,
		Code_39_FULL_ASCII, Code39_FullASCII = Code_39_FULL_ASCII,
		Code_93, Code93 = Code_93,
		UPC_A, UPCA = UPC_A,
		EAN_13, EAN13 = EAN_13,
		EAN_8, EAN8 = EAN_8,
		UPC_E, UPCE = UPC_E,
		BOOKLAND,
		CODE_128, CODE128 = CODE_128,
		UCC_EAN_128, UCC128 = UCC_EAN_128,
		INDUSTRIAL_2_OF_5, INDUST2Of5 = INDUSTRIAL_2_OF_5,
		INTERLEAVED_2_OF_5, Interleaved2of5 = INTERLEAVED_2_OF_5,
		CODE_11, CODE11 = CODE_11,
		CODABAR,
		MSI_PLESSEY, MSIPlessey = MSI_PLESSEY,
		PostNet,
		PDF417, PDF_417 = PDF417,
		DataMatrix
	}

	// In the order of RotateFlipType's plain rotations, which Render relies on.
	public enum Rotation
	{
		Zero_Degree,
		Ninety_Degree, Ninety_Degrees = Ninety_Degree,
		OneEighty_Degree, One_Hundred_Eighty_Degrees = OneEighty_Degree,
		TwoSeventy_Degree, Two_Hundred_Seventy_Degrees = TwoSeventy_Degree
	}

	public enum TextAlignment
	{
		Left
	}

	public class EaseWinControl : Control
	{
		const string Code39Chars = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%";
		const string Code11Chars = "0123456789-";
		// Wide (1) and narrow (0) elements: the bars of each digit in the 2 of 5 codes, and the
		// bars and spaces of each Code 11 character, with the start/stop character last.
		static readonly string[] TwoOfFive = { "00110", "10001", "01001", "11000", "00101", "10100", "01100", "00011", "10010", "01010" };
		static readonly string[] Code11 = { "00001", "10001", "01001", "11000", "00101", "10100", "01100", "00011", "10010", "10000", "00100", "00110" };
		// Postnet's tall (1) and short (0) bars of each digit.
		static readonly string[] Postnet = { "11000", "00011", "00101", "00110", "01001", "01010", "01100", "10001", "10010", "10100" };

		double barHeight = 1000, narrowBarWidth = 13, leftMargin = 200, topMargin = 200, textMargin, topCommentLeftMargin, topCommentTopMargin;
		double pdfModuleHeight = 30, pdfModuleWidth = 10;
		int ratio = 3, resolutionDPI = 96, pdfAspectRatio = 1;
		byte dataMatrixModuleSize = 23;
		TextAlignment textAlignment;
		Symbology symbologyID;
		Rotation rotation;
		string textToEncode = "", topComment = "";
		bool showText = true, addCheckDigit, addCheckDigitToText;

		public EaseWinControl()
		{
			// The forms pass an unknown colour name on as transparent black.
			SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.ResizeRedraw, true);
			BackColor = Color.White;
			ForeColor = Color.Black;
		}

		void Set<T>(ref T field, T value)
		{
			field = value;
			Invalidate();
		}

		public double BarHeight { get { return barHeight; } set { Set(ref barHeight, value); } }
		public double NarrowBarWidth { get { return narrowBarWidth; } set { Set(ref narrowBarWidth, value); } }
		public double LeftMargin { get { return leftMargin; } set { Set(ref leftMargin, value); } }
		public double TopMargin { get { return topMargin; } set { Set(ref topMargin, value); } }
		public double TextMargin { get { return textMargin; } set { Set(ref textMargin, value); } }
		public double TopCommentLeftMargin { get { return topCommentLeftMargin; } set { Set(ref topCommentLeftMargin, value); } }
		public double TopCommentTopMargin { get { return topCommentTopMargin; } set { Set(ref topCommentTopMargin, value); } }
		public double PDFModuleHeight { get { return pdfModuleHeight; } set { Set(ref pdfModuleHeight, value); } }
		public double PDFModuleWidth { get { return pdfModuleWidth; } set { Set(ref pdfModuleWidth, value); } }
		public int PDFAspectRatio { get { return pdfAspectRatio; } set { Set(ref pdfAspectRatio, value); } }
		// The wide-to-narrow ratio of the symbologies that have two widths.
		public int Ratio { get { return ratio; } set { Set(ref ratio, value); } }
		public int ResolutionDPI { get { return resolutionDPI; } set { Set(ref resolutionDPI, value); } }
		public byte DataMatrixModuleSize { get { return dataMatrixModuleSize; } set { Set(ref dataMatrixModuleSize, value); } }
		public TextAlignment TextAlignment { get { return textAlignment; } set { Set(ref textAlignment, value); } }
		public Symbology SymbologyID { get { return symbologyID; } set { Set(ref symbologyID, value); } }
		public Rotation Rotation { get { return rotation; } set { Set(ref rotation, value); } }
		public string TextToEncode { get { return textToEncode; } set { Set(ref textToEncode, value); } }
		public string TopComment { get { return topComment; } set { Set(ref topComment, value); } }
		public bool ShowText { get { return showText; } set { Set(ref showText, value); } }
		public bool AddCheckDigit { get { return addCheckDigit; } set { Set(ref addCheckDigit, value); } }
		public bool AddCheckDigitToText { get { return addCheckDigitToText; } set { Set(ref addCheckDigitToText, value); } }

		// A new Width x Height bitmap of the drawing each time, that records ResolutionDPI.
		public Bitmap Picture
		{
			get
			{
				Bitmap picture = Render();
				if (resolutionDPI > 0)
					picture.SetResolution(resolutionDPI, resolutionDPI);
				return picture;
			}
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			using (Bitmap picture = Render())
				e.Graphics.DrawImage(picture, 0, 0, picture.Width, picture.Height);
			base.OnPaint(e);
		}

		static int Pixels(double thousandths)
		{
			return (int)Math.Round(thousandths * 96 / 1000);
		}

		// Lays the drawing out unturned, then turns the bitmap into Width x Height.
		Bitmap Render()
		{
			bool turned = rotation == Rotation.Ninety_Degree || rotation == Rotation.TwoSeventy_Degree;
			int width = Math.Max(1, turned ? Height : Width), height = Math.Max(1, turned ? Width : Height);
			Bitmap picture = new Bitmap(width, height);
			using (Graphics g = Graphics.FromImage(picture))
			using (Brush fore = new SolidBrush(ForeColor))
			{
				try
				{
					g.Clear(BackColor);
					Draw(g, fore);
				}
				catch (Exception e)
				{
					// Text that the symbology can't encode: no bars, the reason instead.
					g.Clear(BackColor);
					g.DrawString(e.Message, Font, fore, new RectangleF(0, 0, width, height));
				}
			}
			picture.RotateFlip((RotateFlipType)rotation);
			return picture;
		}

		void Draw(Graphics g, Brush fore)
		{
			g.DrawString(topComment, Font, fore, Pixels(topCommentLeftMargin), Pixels(topCommentTopMargin));
			string text = textToEncode ?? "", data = text, check = "";
			if (text.Length == 0)
				throw new ArgumentException("There is no text to encode.");
			BarcodeFormat format = 0;
			string elements = null, bars = null;
			bool twoWidths = false;
			var hints = new Dictionary<EncodeHintType, object> { { EncodeHintType.MARGIN, 0 } };
			switch (symbologyID)
			{
				case Symbology.Code_39:
				case Symbology.Code_39_FULL_ASCII:
					if (symbologyID == Symbology.Code_39_FULL_ASCII)
						data = FullAscii(text);
					else if (text.Any(c => Code39Chars.IndexOf(c) < 0))
						throw new ArgumentException("Code 39 encodes only 0-9, A-Z, space and - . $ / + %.");
					if (addCheckDigit)
						check = Code39Chars[data.Sum(c => Code39Chars.IndexOf(c)) % 43].ToString();
					format = BarcodeFormat.CODE_39;
					twoWidths = true;
					break;
				case Symbology.Code_93:
					format = BarcodeFormat.CODE_93;
					break;
				case Symbology.UPC_A:
				case Symbology.EAN_13:
				case Symbology.EAN_8:
					format = symbologyID == Symbology.UPC_A ? BarcodeFormat.UPC_A : symbologyID == Symbology.EAN_13 ? BarcodeFormat.EAN_13 : BarcodeFormat.EAN_8;
					// Without its check digit the text gets it; a full-length text is checked by ZXing.
					if (text.Length == (format == BarcodeFormat.UPC_A ? 11 : format == BarcodeFormat.EAN_13 ? 12 : 7))
						check = Mod10(text);
					break;
				case Symbology.UPC_E:
					if (text.Length == 7)
						check = Mod10(UPCEReader.convertUPCEtoUPCA(text + "0").Substring(0, 11));
					format = BarcodeFormat.UPC_E;
					break;
				case Symbology.BOOKLAND:
					if (!Regex.IsMatch(text, @"^\d{9}[\dX]?$"))
						throw new ArgumentException("Bookland takes an ISBN: 9 digits and maybe its check digit.");
					data = text = "978" + text.Substring(0, 9);
					check = Mod10(data);
					format = BarcodeFormat.EAN_13;
					break;
				case Symbology.CODE_128:
				case Symbology.UCC_EAN_128:
					hints[EncodeHintType.GS1_FORMAT] = symbologyID == Symbology.UCC_EAN_128;
					format = BarcodeFormat.CODE_128;
					break;
				case Symbology.INDUSTRIAL_2_OF_5:
				case Symbology.INTERLEAVED_2_OF_5:
				case Symbology.MSI_PLESSEY:
				case Symbology.PostNet:
					if (text.Any(c => c < '0' || c > '9'))
						throw new ArgumentException("This symbology encodes only digits.");
					if (symbologyID == Symbology.PostNet)
					{
						if (text.Length != 5 && text.Length != 9 && text.Length != 11)
							throw new ArgumentException("Postnet encodes 5, 9 or 11 digits.");
						check = ((10 - text.Sum(c => c - '0') % 10) % 10).ToString();
						bars = "1" + string.Concat((text + check).Select(c => Postnet[c - '0'])) + "1";
					}
					else if (addCheckDigit)
						check = symbologyID == Symbology.MSI_PLESSEY ? Luhn(text) : Mod10(text);
					// Interleaved 2 of 5 takes pairs of digits, so an odd count gets a leading 0.
					if (symbologyID == Symbology.INTERLEAVED_2_OF_5 && (text.Length + check.Length) % 2 == 1)
						data = "0" + text;
					if (symbologyID == Symbology.INDUSTRIAL_2_OF_5)
						elements = string.Concat(("110" + string.Concat((text + check).Select(c => TwoOfFive[c - '0'])) + "101").Select(b => b + "0")).TrimEnd('0');
					// Industrial 2 of 5 and Postnet draw their own elements; the format is for ZXing alone.
					format = symbologyID == Symbology.MSI_PLESSEY ? BarcodeFormat.MSI : BarcodeFormat.ITF;
					twoWidths = true;
					break;
				case Symbology.CODE_11:
					if (text.Any(c => Code11Chars.IndexOf(c) < 0))
						throw new ArgumentException("Code 11 encodes only 0-9 and -.");
					// C is always there; K too from 10 characters on.
					check = Code11Check(text, 10);
					if (text.Length >= 10)
						check += Code11Check(text + check, 9);
					elements = string.Join("0", new[] { Code11[11] }.Concat((text + check).Select(c => Code11[Code11Chars.IndexOf(c)])).Concat(new[] { Code11[11] }));
					twoWidths = true;
					break;
				case Symbology.CODABAR:
					format = BarcodeFormat.CODABAR;
					twoWidths = true;
					break;
				case Symbology.PDF417:
					hints[EncodeHintType.PDF417_ASPECT_RATIO] = PDF417AspectRatio.A1;
					format = BarcodeFormat.PDF_417;
					break;
				case Symbology.DataMatrix:
					format = BarcodeFormat.DATA_MATRIX;
					break;
			}
			data += check;
			if (addCheckDigitToText)
				text += check;

			int x = Pixels(leftMargin), top = Pixels(topMargin), bottom = top + Pixels(barHeight), narrow = Math.Max(1, Pixels(narrowBarWidth));
			List<int> widths = elements == null ? null : elements.Select(c => c == '1' ? 2 : 1).ToList();
			if (bars != null)
			{
				// Postnet: one narrow bar and space each, the short bars two fifths of the tall ones.
				int shortBar = (bottom - top) * 2 / 5;
				for (int i = 0; i < bars.Length; i++)
					g.FillRectangle(fore, x + 2 * i * narrow, bars[i] == '1' ? top : bottom - shortBar, narrow, bars[i] == '1' ? bottom - top : shortBar);
			}
			else if (widths == null)
			{
				var matrix = new MultiFormatWriter().encode(data, format, 1, 1, hints);
				if (matrix.Height == 1)
				{
					widths = new List<int> { 1 };
					for (int i = 1; i < matrix.Width; i++)
						if (matrix[i, 0] == matrix[i - 1, 0])
							widths[widths.Count - 1]++;
						else
							widths.Add(1);
				}
				else
				{
					bool pdf = format == BarcodeFormat.PDF_417;
					int moduleWidth = Math.Max(1, Pixels(pdf ? pdfModuleWidth : dataMatrixModuleSize));
					int moduleHeight = Math.Max(1, Pixels(pdf ? pdfModuleHeight : dataMatrixModuleSize));
					for (int row = 0; row < matrix.Height; row++)
						for (int column = 0; column < matrix.Width; column++)
							if (matrix[column, row])
								g.FillRectangle(fore, x + column * moduleWidth, top + row * moduleHeight, moduleWidth, moduleHeight);
					bottom = top + matrix.Height * moduleHeight;
				}
			}
			if (widths != null)
				for (int i = 0; i < widths.Count; i++)
				{
					int width = widths[i] == 1 ? narrow : twoWidths ? narrow * ratio : narrow * widths[i];
					if (i % 2 == 0)
						g.FillRectangle(fore, x, top, width, bottom - top);
					x += width;
				}
			if (showText)
				g.DrawString(text, Font, fore, Pixels(leftMargin), bottom + Pixels(textMargin));
		}

		// The check digit of UPC, EAN and the 2 of 5 codes: weights 3 and 1 from the right, modulo 10.
		static string Mod10(string digits)
		{
			int sum = 0;
			for (int i = 0; i < digits.Length; i++)
				sum += (digits[digits.Length - 1 - i] - '0') * (i % 2 == 0 ? 3 : 1);
			return ((10 - sum % 10) % 10).ToString();
		}

		// MSI's modulo 10 check digit: every other digit from the right doubled, the digits summed.
		static string Luhn(string digits)
		{
			int sum = 0;
			for (int i = 0; i < digits.Length; i++)
			{
				int d = (digits[digits.Length - 1 - i] - '0') * (i % 2 == 0 ? 2 : 1);
				sum += d / 10 + d % 10;
			}
			return ((10 - sum % 10) % 10).ToString();
		}

		// Code 11's C (weights 1 to 10 from the right) and K (1 to 9) check characters, modulo 11.
		static string Code11Check(string data, int maxWeight)
		{
			int sum = 0;
			for (int i = 0; i < data.Length; i++)
				sum += Code11Chars.IndexOf(data[data.Length - 1 - i]) * (i % maxWeight + 1);
			return Code11Chars[sum % 11].ToString();
		}

		// Code 39 Full ASCII: each ASCII character as one or two characters of basic Code 39.
		static string FullAscii(string text)
		{
			var s = new StringBuilder();
			foreach (char c in text)
			{
				if (c > 127)
					throw new ArgumentException("Code 39 Full ASCII encodes ASCII characters only.");
				if ((c >= '0' && c <= '9') || (c >= 'A' && c <= 'Z') || c == ' ' || c == '-' || c == '.')
					s.Append(c);
				else if (c == 0)
					s.Append("%U");
				else if (c < 27)
					s.Append('$').Append((char)('A' + c - 1));
				else if (c < ' ')
					s.Append('%').Append((char)('A' + c - 27));
				else if (c <= '/')
					s.Append('/').Append((char)('A' + c - '!'));
				else if (c == ':')
					s.Append("/Z");
				else if (c < '@')
					s.Append('%').Append((char)('F' + c - ';'));
				else if (c == '@')
					s.Append("%V");
				else if (c < '`')
					s.Append('%').Append((char)('K' + c - '['));
				else if (c == '`')
					s.Append("%W");
				else if (c <= 'z')
					s.Append('+').Append((char)(c - 32));
				else
					s.Append('%').Append((char)('P' + c - '{'));
			}
			return s.ToString();
		}
	}
}
