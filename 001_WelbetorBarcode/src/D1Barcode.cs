/*
 * A WinForms control that turns Data into a string of bar and space widths for the chosen
 * symbology and draws it with GDI+. Encode is the one entry point: it dispatches on BarType to one
 * encoder per family, which validates the data, adds check characters, returns the widths and sets
 * the caption. The Data setter calls Encode, so bad data throws on assignment. Render turns the
 * same width string into pixels for both DrawBarcode and CreateMetaFile, converting the centimetre
 * properties with the target's dpi. BarType, CheckDigit and SupplementType are read on every
 * Encode, so set them before Data if the value should be validated against them.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Text;
using System.Windows.Forms;

namespace Welbetor.Barcode
{
	/// <summary>
	/// A linear barcode: encodes Data in the symbology of BarType and draws it.
	/// </summary>
	public class D1Barcode : Control
	{
		private readonly string licenseKey;
		private string data = "";

		/// <summary>The licence key is kept as given.</summary>
		public D1Barcode(string licenseKey)
		{
			this.licenseKey = licenseKey;
		}

		/// <summary>Height of the bars in cm</summary>
		public float BarHeight { get; set; } = 1f;
		/// <summary>Width of a narrow bar in cm</summary>
		public float NarrowBarWidth { get; set; } = 0.0305f;
		/// <summary>Width of a wide bar over a narrow one</summary>
		public float Wide2NarrowRatio { get; set; } = 3f;
		/// <summary>Adds the optional check character; for EAN and UPC, verifies a typed check digit</summary>
		public bool CheckDigit { get; set; }
		/// <summary>Shows the check characters in the caption</summary>
		public bool ShowCheckCaption { get; set; }
		/// <summary>Shows the caption under the bars</summary>
		public bool ShowCaption { get; set; } = true;
		public enumCodaBarChar CodaBarStartChar { get; set; } = enumCodaBarChar.cbaA;
		public enumCodaBarChar CodaBarEndChar { get; set; } = enumCodaBarChar.cbaB;
		public enumRotation Rotation { get; set; }
		public enumBarType BarType { get; set; } = enumBarType._NULL;
		public enumUPCESystem UPCESystem { get; set; }
		/// <summary>Add-on digits taken from the end of Data (EAN, UPC, ISBN, JAN)</summary>
		public enumSupplement SupplementType { get; set; }

		/// <summary>
		/// The data to encode. The value is kept; ArgumentException follows when the symbology cannot encode it.
		/// </summary>
		public string Data
		{
			get { return data; }
			set
			{
				// Null becomes empty. The value is stored before Encode validates it, so after a
				// throw Data still holds the rejected value and later Encode and DrawBarcode calls
				// throw again.
				data = value ?? "";
				Encode(out _);
			}
		}

		/// <summary>The colour of the bars: the ForeColor</summary>
		public Color BarColor
		{
			get { return ForeColor; }
			set { ForeColor = value; }
		}

		/// <summary>
		/// Draws the barcode with its top left corner at point, in pixels of g.
		/// </summary>
		public void DrawBarcode(Graphics g, Point point)
		{
			// Encode may throw ArgumentException here. Only _NULL yields an empty width string,
			// and that draws nothing.
			string bars = Encode(out string caption);
			if (bars.Length > 0)
				Render(g, point, bars, caption, g.DpiX, g.DpiY);
		}

		/// <summary>
		/// A metafile framed to the barcode's pixel size on the screen, which also becomes the Size.
		/// With nothing to draw (no symbology, or data it cannot encode) the frame keeps the current Size.
		/// </summary>
		public Metafile CreateMetaFile()
		{
			string caption = "", bars;
			// Unencodable data is caught, so the result is an empty metafile at the current Size
			// rather than an exception.
			try { bars = Encode(out caption); }
			catch (ArgumentException) { bars = ""; }
			using (Graphics screen = Graphics.FromHwnd(IntPtr.Zero))
			{
				// A null Graphics makes Render measure without drawing.
				SizeF s = bars.Length == 0 ? (SizeF)Size : Render(null, Point.Empty, bars, caption, screen.DpiX, screen.DpiY);
				// The 0.01 stops float noise such as 154.0001 rounding up to 155; Max keeps the
				// frame at least 1×1.
				Size = new Size(Math.Max(1, (int)Math.Ceiling(s.Width - 0.01f)), Math.Max(1, (int)Math.Ceiling(s.Height - 0.01f)));
				// The screen device context is the metafile's reference device. It is released as
				// soon as the metafile exists, before screen is used again for its DpiX and DpiY.
				IntPtr hdc = screen.GetHdc();
				Metafile mf;
				try { mf = new Metafile(hdc, new Rectangle(Point.Empty, Size), MetafileFrameUnit.Pixel, EmfType.EmfPlusDual); }
				finally { screen.ReleaseHdc(hdc); }
				if (bars.Length > 0)
					using (Graphics mg = Graphics.FromImage(mf))
						Render(mg, Point.Empty, bars, caption, screen.DpiX, screen.DpiY);
				return mf;
			}
		}

		/// <summary>
		/// Lays out (and, given g, draws) the bars; returns the size taken, quiet zones and caption included.
		/// </summary>
		private SizeF Render(Graphics g, Point at, string bars, string caption, float dpiX, float dpiY)
		{
			// At 90 or 270 degrees the barcode's length runs along device Y, so the two
			// resolutions swap before the centimetre values are converted.
			bool turned = Rotation == enumRotation.R90 || Rotation == enumRotation.R270;
			if (turned) { float t = dpiX; dpiX = dpiY; dpiY = t; }
			// Centimetres / 2.54 × dpi gives pixels; the default 0.0305 cm at 96 dpi is about 1.15
			// px. Each side gets a quiet zone 10 narrow bars wide.
			float x = NarrowBarWidth / 2.54f * dpiX, barH = BarHeight / 2.54f * dpiY, quiet = 10 * x;
			float w = 2 * quiet;
			foreach (char c in bars) w += ElementWidth(c, x);
			// Caption height counts only when the caption is shown and non-empty.
			float textH = ShowCaption && caption.Length > 0 ? Font.GetHeight(dpiY) : 0;
			float h = barH + textH;
			if (g != null)
			{
				GraphicsState state = g.Save();
				g.TranslateTransform(at.X, at.Y);
				// Each rotation shifts the origin so the turned w×h box keeps its top left at
				// `at`: turning 90 degrees about the origin swings the box to negative X, so R90
				// first moves right by h.
				if (Rotation == enumRotation.R90) g.TranslateTransform(h, 0);
				else if (Rotation == enumRotation.R180) g.TranslateTransform(w, h);
				else if (Rotation == enumRotation.R270) g.TranslateTransform(0, w);
				// The turn is 90 degrees per unit of the enum's value.
				g.RotateTransform(90 * (int)Rotation);
				using (Brush back = new SolidBrush(BackColor), ink = new SolidBrush(ForeColor))
				{
					// The background covers the whole box, quiet zones and caption area included.
					g.FillRectangle(back, 0, 0, w, h);
					float pos = quiet;
					for (int i = 0; i < bars.Length; i++)
					{
						float ew = ElementWidth(bars[i], x);
						// Even indices are bars and odd ones are spaces, left as background. An
						// 'S' bar fills only the lowest 40% of the bar height.
						if (i % 2 == 0)
							g.FillRectangle(ink, pos, bars[i] == 'S' ? barH * 0.6f : 0, ew, bars[i] == 'S' ? barH * 0.4f : barH);
						pos += ew;
					}
					// Mono takes a string's own position in device units whatever the page unit (a point
					// on paper), so the caption's centre goes into the transform.
					if (textH > 0)
						using (StringFormat f = new StringFormat { Alignment = StringAlignment.Center })
						{
							// The origin moves to the centre just under the bars, so
							// centre-aligned text drawn at (0, 0) sits centred beneath them.
							g.TranslateTransform(w / 2, barH);
							g.DrawString(caption, Font, ink, 0, 0, f);
						}
				}
				// Restoring undoes every transform, so the caller's Graphics is left as it was.
				g.Restore(state);
			}
			// The size is in device axes, swapped back when turned.
			return turned ? new SizeF(h, w) : new SizeF(w, h);
		}

		/// <summary>
		/// 'w' is the ratio times a narrow bar, 'T', 'S' and other letters are one narrow bar, and
		/// a digit n is n narrow bars; with x = 2 px, '4' is 8 px.
		/// </summary>
		private float ElementWidth(char c, float x)
		{
			// Order matters: 'w' is tested before the generic above-'9' case.
			return c == 'w' ? x * Wide2NarrowRatio : c > '9' ? x : (c - '0') * x;
		}

		#region Encoding

		// Elements alternate bar and space, starting with a bar: '1'..'9' are widths in narrow bars,
		// 'w' is a wide element, 'T' and 'S' are a tall and a short postal bar.
		private const char FNC1 = '\u00F1';
		/// <summary>
		/// A character's index here is its value for the mod-43 check and for Code 93 values 0 to
		/// 42.
		/// </summary>
		private const string C39 = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%";
		// two-of-five patterns of the digits 0-9 (1 = wide); Code 39 shares their bars
		private static readonly string[] T5 = { "00110", "10001", "01001", "11000", "00101", "10100", "01100", "00011", "10010", "01010" };
		/// <summary>
		/// Entries 0 to 9 are the digits, 10 is '-', and 11 is the start/stop pattern.
		/// </summary>
		private static readonly string[] C11 = { "00001", "10001", "01001", "11000", "00101", "10100", "01100", "00011", "10010", "10000", "00100", "00110" };
		/// <summary>
		/// Positions here index Cb; A to D (16 to 19) are reachable only through the start and stop
		/// properties.
		/// </summary>
		private const string CbChars = "0123456789-$:/.+ABCD";
		private static readonly string[] Cb = { "0000011", "0000110", "0001001", "1100000", "0010010", "1000010", "0100001", "0100100", "0110000", "1001000",
			"0001100", "0011000", "1000101", "1010001", "1010100", "0010101", "0011010", "0101001", "0001011", "0001110" };
		/// <summary>
		/// A '1' is a tall bar for POSTNET; PLANET inverts it.
		/// </summary>
		private static readonly string[] Post = { "11000", "00011", "00101", "00110", "01001", "01010", "01100", "10001", "10010", "10100" };
		/// <summary>
		/// Each entry is the four widths of a digit starting with a space, as the left half places
		/// them. Reversed, the same widths give the G set, and after the centre guard they start on
		/// a bar.
		/// </summary>
		private static readonly string[] Ean = { "3211", "2221", "2122", "1411", "1132", "1231", "1114", "1312", "1213", "3112" };
		private static readonly string[] Ean13Parity = { "LLLLLL", "LLGLGG", "LLGGLG", "LLGGGL", "LGLLGG", "LGGLLG", "LGGGLL", "LGLGLG", "LGLGGL", "LGGLGL" };
		private static readonly string[] UpceParity = { "GGGLLL", "GGLGLL", "GGLLGL", "GGLLLG", "GLGGLL", "GLLGGL", "GLLLGG", "GLGLGL", "GLGLLG", "GLLGLG" };
		private static readonly string[] Add5Parity = { "GGLLL", "GLGLL", "GLLGL", "GLLLG", "LGGLL", "LLGGL", "LLLGG", "LGLGL", "LGLLG", "LLGLG" };
		/// <summary>
		/// Six widths per value, with value i at i × 6: 0 to 42 are the C39 characters, 43 to 46
		/// are the shift characters for $ % / +, and 47 is start/stop.
		/// </summary>
		private const string C93 =
			"131112111213111312111411121113121212121311111114131211141111211113211212211311221112221211231111112113112212112311122112" +
			"132111111123111222111321121122131121212112212211211122211221221121222111112122112221122121123111121131311112311211321111" +
			"112131113121211131121221312111311121122211111141";
		/// <summary>
		/// Six widths per symbol value, with value i at i × 6; the seven-element stop is appended
		/// separately in Code128.
		/// </summary>
		private const string C128 =
			"212222222122222221121223121322131222122213122312132212221213221312231212112232122132122231113222123122123221223211221132" +
			"221231213212223112312131311222321122321221312212322112322211212123212321232121111323131123131321112313132113132311211313" +
			"231113231311112133112331132131113123113321133121313121211331231131213113213311213131311123311321331121312113312311332111" +
			"314111221411431111111224111422121124121421141122141221112214112412122114122411142112142211241211221114413111241112134111" +
			"111242121142121241114212124112124211411212421112421211212141214121412121111143111341131141114113114311411113411311113141" +
			"114131311141411131211412211214211232";

		/// <summary>
		/// The bar and space widths for Data, the same the drawing uses; caption gets the human-readable text.
		/// </summary>
		internal string Encode(out string caption)
		{
			// Cases that break fall through to the common check-caption step; the EAN/UPC family
			// returns early with its own caption.
			string d = data;
			string check = "";
			string bars;
			caption = d;
			switch (BarType)
			{
				case enumBarType._NULL:
					caption = "";
					return "";
				case enumBarType.CodaBar:
					bars = Codabar(d);
					break;
				case enumBarType.Code11:
					bars = Code11(d, ref check);
					break;
				case enumBarType.Code128:
				case enumBarType.Code128_A:
				case enumBarType.Code128_B:
				case enumBarType.Code128_C:
					// This relies on Code128_A to _C following Code128 consecutively, so Code128
					// maps to -1 (automatic), A to 0, B to 1 and C to 2.
					bars = Code128(d, BarType - enumBarType.Code128 - 1, false);
					break;
				case enumBarType.EAN128:
					// (AI) marks an application identifier; FNC1 ends a field whose AI has no predefined length
					StringBuilder sb = new StringBuilder();
					// Starting at "00", which is in the predefined-length list, means the first AI
					// never gets an FNC1 before it.
					string ai = "00";
					for (int i = 0; i < d.Length; i++)
						if (d[i] == '(')
						{
							// Padding with spaces makes only whole two-digit codes match. FNC1
							// goes in before a new '(' only when the previous AI's field has a
							// variable length.
							if (i > 0 && !" 00 01 02 03 04 11 12 13 14 15 16 17 18 19 20 31 32 33 34 35 36 41 ".Contains(" " + ai + " "))
								sb.Append(FNC1);
							// Min keeps a '(' at the very end from overrunning the string. The AI
							// digits themselves are still appended, since only the parentheses are
							// dropped.
							ai = d.Substring(i + 1, Math.Min(2, d.Length - i - 1));
						}
						else if (d[i] == '\u001D') sb.Append(FNC1);
						else if (d[i] != ')') sb.Append(d[i]);
					// For "(10)AB(21)1" this passes "10AB", FNC1, "211".
					bars = Code128(sb.ToString(), -1, true);
					break;
				case enumBarType.SSCC18:
				case enumBarType.SCC14:
					bool sscc = BarType == enumBarType.SSCC18;
					// 17 digits for SSCC-18 or 13 for SCC-14, plus the mod-10 check digit, which
					// is computed or verified.
					string n = Mod10Digits(d, sscc ? 17 : 13, sscc ? "SSCC-18" : "SCC-14", ref check);
					caption = (sscc ? "(00) " : "(01) ") + d.Substring(0, sscc ? 17 : 13);
					// Set C is forced: the AI prefix plus an 18- or 14-digit body gives an even
					// digit count, 20 or 16.
					bars = Code128((sscc ? "00" : "01") + n, 2, true);
					break;
				case enumBarType.Code39:
				case enumBarType.Code39Ext:
					bars = Code39(d, BarType == enumBarType.Code39Ext, ref check);
					break;
				case enumBarType.Code93:
					bars = Code93(d);
					break;
				case enumBarType.Interleaved25:
				case enumBarType.MAT25:
					bars = TwoOfFive(d, BarType == enumBarType.Interleaved25, ref check);
					break;
				case enumBarType.MSI:
					bars = Msi(d, ref check);
					break;
				case enumBarType.PLANET:
				case enumBarType.POSTNET:
					bars = Postal(d, BarType == enumBarType.PLANET, ref check);
					break;
				case enumBarType.UPCE:
					return Upce(d, out caption);
				case enumBarType.ISBN:
					string t = d.Replace("-", "");
					// m excludes the add-on. Nine or ten digits are an ISBN-10, whose own check
					// digit is dropped before "978" is prefixed; the add-on is kept. For
					// "0306406152" the result is "978030640615", check 7.
					int m = t.Length - AddOnLength();
					if (m == 9 || m == 10)
						t = "978" + t.Substring(0, 9) + t.Substring(m);
					if (!t.StartsWith("978") && !t.StartsWith("979"))
						throw Bad("an ISBN has 9 or 10 digits, or 13 starting 978 or 979");
					return EanUpc(t, 12, "ISBN", out caption);
				case enumBarType.EAN8:
				case enumBarType.JAN8:
					return EanUpc(d, 7, BarType.ToString(), out caption);
				case enumBarType.UPCA:
					return EanUpc(d, 11, "UPC-A", out caption);
				case enumBarType.EAN13:
				case enumBarType.JAN13:
					return EanUpc(d, 12, BarType.ToString(), out caption);
				default:
					throw Bad("no such symbology");
			}
			// check is empty unless the encoder produced a check character.
			if (ShowCheckCaption)
				caption += check;
			return bars;
		}

		private ArgumentException Bad(string why)
		{
			// The message always names BarType, which the tests check.
			return new ArgumentException(BarType + ": " + why + " (data \"" + data + "\")");
		}

		private static string NarrowWide(string bits)
		{
			// '1' must become 'w' before '0' becomes '1', or every element would end up wide.
			return bits.Replace('1', 'w').Replace('0', '1');
		}

		private void Digits(string d, string what)
		{
			// Empty data fails here before the digit check.
			if (d.Length == 0)
				throw Bad("there is no data");
			foreach (char c in d)
				if (c < '0' || c > '9')
					throw Bad(what + " encodes digits only");
		}

		/// <summary>GS1 mod-10 check digit: weights 3 and 1 from the rightmost digit</summary>
		private static char Mod10(string d)
		{
			int sum = 0;
			for (int i = 0; i < d.Length; i++)
				sum += (d[d.Length - 1 - i] - '0') * (i % 2 == 0 ? 3 : 1);
			// For 590123412345, weights from the right give 83, and (10 - 3) % 10 = 7.
			return (char)('0' + (10 - sum % 10) % 10);
		}

		/// <summary>n digits get their mod-10 check digit; n + 1 digits keep theirs, verified when CheckDigit is set</summary>
		private string Mod10Digits(string d, int n, string what, ref string check)
		{
			Digits(d, what);
			if (d.Length != n && d.Length != n + 1)
				throw Bad(what + " has " + n + " digits, or " + (n + 1) + " with its check digit");
			char c = Mod10(d.Substring(0, n));
			// Without CheckDigit, a typed check digit is kept even when it differs from the
			// computed one.
			if (d.Length > n && CheckDigit && d[n] != c)
				throw Bad("the check digit should be " + c);
			check = (d.Length > n ? d[n] : c).ToString();
			return d.Substring(0, n) + check;
		}

		private string Codabar(string d)
		{
			if (d.Length == 0)
				throw Bad("there is no data");
			foreach (char c in d)
				if (CbChars.IndexOf(c) < 0 || c >= 'A')
					throw Bad("CodaBar encodes 0-9 - $ : / . + only");
			List<string> parts = new List<string>();
			// 'A' + the enum value picks the start and stop letters, e.g. cbaC and cbaD give C and
			// D.
			foreach (char c in (char)('A' + (int)CodaBarStartChar) + d + (char)('A' + (int)CodaBarEndChar))
				parts.Add(NarrowWide(Cb[CbChars.IndexOf(c)]));
			// Characters are joined by a narrow inter-character space.
			return string.Join("1", parts);
		}

		private string Code11(string d, ref string check)
		{
			List<int> v = new List<int>();
			foreach (char c in d)
			{
				if ((c < '0' || c > '9') && c != '-')
					throw Bad("Code 11 encodes 0-9 and - only");
				v.Add(c == '-' ? 10 : c - '0');
			}
			if (v.Count == 0)
				throw Bad("there is no data");
			if (CheckDigit)
				for (int k = 0; k < (d.Length > 10 ? 2 : 1); k++)
				{
					int sum = 0;
					for (int i = 0; i < v.Count; i++)
						sum += v[v.Count - 1 - i] * (i % (k == 0 ? 10 : 9) + 1);
					v.Add(sum % 11);
					check += sum % 11 == 10 ? '-' : (char)('0' + sum % 11);
				}
			// Value 11 is start/stop, placed at both ends.
			v.Insert(0, 11);
			v.Add(11);
			return string.Join("1", v.ConvertAll(i => NarrowWide(C11[i])));
		}

		/// <summary>set: -1 automatic, 0 A, 1 B, 2 C; gs1 puts FNC1 after the start</summary>
		private string Code128(string d, int set, bool gs1)
		{
			if (d.Length == 0)
				throw Bad("there is no data");
			List<int> v = new List<int>();
			// -1 means no set chosen yet, so the first switch emits a start code instead of a
			// shift code.
			int cur = -1;
			for (int i = 0; i < d.Length;)
			{
				char c = d[i];
				int run = 0;
				// run counts consecutive digits from i and drives both the choice of set C and the
				// pair check.
				while (i + run < d.Length && d[i + run] >= '0' && d[i + run] <= '9')
					run++;
				int want = set;
				if (set < 0)
					want = cur == 2 && run >= 2 || run >= 4 ? 2
						: c == FNC1 && cur >= 0 ? cur
						: cur == 0 && c < 96 || c < 32 ? 0 : 1;
				if (want != cur)
				{
					// The start codes are 103 to 105 for A to C; switching mid-symbol emits 101,
					// 100 or 99 for A, B or C.
					v.Add(cur < 0 ? 103 + want : 101 - want);
					// GS1 data gets FNC1 straight after the start code.
					if (cur < 0 && gs1)
						v.Add(102);
					cur = want;
				}
				if (c == FNC1 && gs1)
				{
					v.Add(102);
					i++;
				}
				else if (cur == 2)
				{
					if (run < 2)
						throw Bad("Code 128 C encodes pairs of digits only");
					// The pair becomes one value, e.g. "34" gives 34.
					v.Add((c - '0') * 10 + d[i + 1] - '0');
					i += 2;
				}
				else
				{
					if (c > 127 || cur == 0 && c > 95 || cur == 1 && c < 32)
						throw Bad("Code 128 " + (cur == 0 ? "A" : cur == 1 ? "B" : "") + " cannot encode '" + c + "'");
					// Set A places control characters at 64 to 95; all other characters sit at
					// code - 32.
					v.Add(c < 32 ? c + 64 : c - 32);
					i++;
				}
			}
			// The start counts once and each later value is weighted by its position: 105 + 12×1 +
			// 34×2 = 185, and 185 % 103 = 82.
			int sum = v[0];
			for (int i = 1; i < v.Count; i++)
				sum += v[i] * i;
			v.Add(sum % 103);
			return string.Concat(v.ConvertAll(i => C128.Substring(i * 6, 6))) + "2331112";
		}

		/// <summary>The Code 39 pair that stands for an ASCII character in full ASCII mode</summary>
		private static string Ext39(char c)
		{
			// ASCII becomes a shift character plus a letter, e.g. 'a' gives "+A" and '\0' gives
			// "%U"; characters Code 39 has natively stay single.
			if (c == 0) return "%U";
			if (c < 27) return "$" + (char)('A' + c - 1);
			if (c < 32) return "%" + (char)('A' + c - 27);
			if (c == ' ' || c == '-' || c == '.' || c >= '0' && c <= '9' || c >= 'A' && c <= 'Z') return c.ToString();
			if (c < 45) return "/" + (char)('A' + c - 33);
			if (c == '/') return "/O";
			if (c == ':') return "/Z";
			if (c < 64) return "%" + (char)('F' + c - 59);
			if (c == '@') return "%V";
			if (c < 96) return "%" + (char)('K' + c - 91);
			if (c == '`') return "%W";
			if (c < 123) return "+" + (char)(c - 32);
			return "%" + (char)('P' + c - 123);
		}

		private string Code39(string d, bool ext, ref string check)
		{
			StringBuilder s = new StringBuilder();
			foreach (char c in d)
			{
				// Extended mode accepts any ASCII character and spells it out in pairs; plain mode
				// accepts only C39 characters.
				if (ext && c > 127 || !ext && C39.IndexOf(c) < 0)
					throw Bad(ext ? "Code 39 Extended encodes ASCII only" : "Code 39 encodes 0-9 A-Z - . space $ / + % only");
				s.Append(ext ? Ext39(c) : c.ToString());
			}
			if (s.Length == 0)
				throw Bad("there is no data");
			if (CheckDigit)
			{
				int sum = 0;
				foreach (char c in s.ToString())
					sum += C39.IndexOf(c);
				// The sum of C39 indices mod 43. For "CODE39", 12 + 24 + 13 + 14 + 3 + 9 = 75, and
				// 75 % 43 = 32, which is 'W'.
				check = C39[sum % 43].ToString();
				s.Append(check);
			}
			List<string> parts = new List<string>();
			foreach (char c in "*" + s + "*")
			{
				// Code 39 as laid out in the standard: four rows of ten sharing a wide space, and $ / + %
				int k = "1234567890ABCDEFGHIJKLMNOPQRSTUVWXYZ-. *".IndexOf(c), e = "$/+%".IndexOf(c);
				char[] p = new char[9];
				for (int j = 0; j < 9; j++)
					p[j] = j % 2 == 0 ? (k >= 0 && T5[(k + 1) % 10][j / 2] == '1' ? 'w' : '1')
						: (k >= 0 ? j == new[] { 3, 5, 7, 1 }[k / 10] : j != 7 - 2 * e) ? 'w' : '1';
				parts.Add(new string(p));
			}
			// The '*' frame adds start and stop, joined by narrow gaps.
			return string.Join("1", parts);
		}

		private string Code93(string d)
		{
			List<int> v = new List<int>();
			foreach (char c in d)
			{
				if (c > 127)
					throw Bad("Code 93 encodes ASCII only");
				if (C39.IndexOf(c) >= 0)
					v.Add(C39.IndexOf(c));
				else
				{
					string pair = Ext39(c);
					// The shift characters take values 43 to 46 in the order $ % / +, and the
					// second character of the pair keeps its C39 value.
					v.Add(43 + "$%/+".IndexOf(pair[0]));
					v.Add(C39.IndexOf(pair[1]));
				}
			}
			if (v.Count == 0)
				throw Bad("there is no data");
			// The first pass adds C with weights cycling 1 to 20; the second adds K with weights 1
			// to 15, counting C.
			for (int k = 20; k >= 15; k -= 5)
			{
				int sum = 0;
				for (int i = 0; i < v.Count; i++)
					sum += v[v.Count - 1 - i] * (i % k + 1);
				v.Add(sum % 47);
			}
			v.Insert(0, 47);
			v.Add(47);
			// 47 is start/stop; the trailing "1" is the final termination bar.
			return string.Concat(v.ConvertAll(i => C93.Substring(i * 6, 6))) + "1";
		}

		private string TwoOfFive(string d, bool interleaved, ref string check)
		{
			Digits(d, "2 of 5");
			if (CheckDigit)
				check = Mod10(d).ToString();
			// The check digit is appended before padding to an even length.
			d += check;
			StringBuilder s = new StringBuilder();
			if (interleaved)
			{
				// Interleaving needs pairs, so an odd count gets a leading zero.
				if (d.Length % 2 == 1)
					d = "0" + d;
				for (int i = 0; i < d.Length; i += 2)
					for (int j = 0; j < 5; j++)
						s.Append(T5[d[i] - '0'][j]).Append(T5[d[i + 1] - '0'][j]);
				// The first digit of each pair sets the bar widths and the second the space
				// widths: "12" gives "w11w1111ww".
				return "1111" + NarrowWide(s.ToString()) + "w11";
			}
			// Each digit's five elements are followed by a narrow element, so every digit starts
			// on a bar.
			s.Append("411111");
			foreach (char c in d)
				s.Append(NarrowWide(T5[c - '0'])).Append('1');
			return s + "41111";
		}

		private string Msi(string d, ref string check)
		{
			Digits(d, "MSI");
			if (CheckDigit)
			{
				int sum = 0;
				for (int i = 0; i < d.Length; i++)
				{
					// Doubling every other digit from the right, with 9 subtracted from two-digit
					// products, is the Luhn sum. For 1234567 it is 26, giving check 4.
					int v = (d[d.Length - 1 - i] - '0') * (i % 2 == 0 ? 2 : 1);
					sum += v > 9 ? v - 9 : v;
				}
				check = ((10 - sum % 10) % 10).ToString();
			}
			// Each digit is four bits, most significant first: 1 is a wide bar and narrow space, 0
			// is a narrow bar and wide space.
			StringBuilder s = new StringBuilder("w1");
			foreach (char c in d + check)
				for (int b = 8; b > 0; b /= 2)
					s.Append(((c - '0') & b) != 0 ? "w1" : "1w");
			return s + "1w1";
		}

		private string Postal(string d, bool planet, ref string check)
		{
			// Hyphens and spaces are allowed in the input but not encoded.
			d = d.Replace("-", "").Replace(" ", "");
			Digits(d, planet ? "PLANET" : "POSTNET");
			if (Array.IndexOf(planet ? new[] { 11, 13 } : new[] { 5, 9, 11 }, d.Length) < 0)
				throw Bad(planet ? "PLANET has 11 or 13 digits" : "POSTNET has 5, 9 or 11 digits");
			int sum = 0;
			foreach (char c in d)
				sum += c - '0';
			// The check digit brings the digit sum to a multiple of 10; 55555 sums to 25, giving
			// check 5.
			check = ((10 - sum % 10) % 10).ToString();
			StringBuilder s = new StringBuilder("T");
			foreach (char c in d + check)
				foreach (char b in Post[c - '0'])
					s.Append('1').Append(b == '1' ^ planet ? 'T' : 'S');
			return s + "1T";
		}

		private int AddOnLength()
		{
			return SupplementType == enumSupplement.Supplement2 ? 2 : SupplementType == enumSupplement.Supplement5 ? 5 : 0;
		}

		private static string EanDigit(char c, char parity)
		{
			string p = Ean[c - '0'];
			// G reverses the four L widths; R needs no reversal, since position sets it.
			return parity == 'G' ? new string(new[] { p[3], p[2], p[1], p[0] }) : p;
		}

		/// <summary>The add-on after the main symbol: a 9-module gap, its start, digits parted by 01</summary>
		private string AddOn(string a)
		{
			if (a.Length == 0)
				return "";
			string parity;
			if (a.Length == 2)
				parity = new[] { "LL", "LG", "GL", "GG" }[int.Parse(a) % 4];
			else
			{
				int sum = 0;
				for (int i = 0; i < 5; i++)
					sum += (a[i] - '0') * (i % 2 == 0 ? 3 : 9);
				parity = Add5Parity[sum % 10];
			}
			// After the main symbol's end guard the next element is a space, so '9' is the
			// 9-module gap, followed by the add-on start.
			StringBuilder s = new StringBuilder("9112");
			for (int i = 0; i < a.Length; i++)
				s.Append(i > 0 ? "11" : "").Append(EanDigit(a[i], parity[i]));
			return s.ToString();
		}

		/// <summary>EAN-13, EAN-8 and UPC-A (n digits before the check digit), then the add-on</summary>
		private string EanUpc(string d, int n, string what, out string caption)
		{
			Digits(d, what);
			// The add-on length comes off the end, and the rest must be the main number with or
			// without its check digit.
			int m = d.Length - AddOnLength();
			if (m != n && m != n + 1)
				throw Bad(what + " has " + n + " digits, or " + (n + 1) + " with its check digit" + (m == d.Length ? "" : ", then the add-on"));
			string check = "", main = Mod10Digits(d.Substring(0, m), n, what, ref check), add = d.Substring(m);
			// With ShowCheckCaption off, the check digit is left out of the caption.
			caption = (ShowCheckCaption ? main : main.Substring(0, n)) + (add.Length > 0 ? " " + add : "");
			if (n == 11)
				main = "0" + main;
			StringBuilder s = new StringBuilder("111");
			// For 13 digits the first digit is not drawn; it only chooses the parity of the next
			// six. The centre guard goes in before index half + first, and right-half digits begin
			// on a bar, so the L widths read as R.
			int half = main.Length / 2, first = main.Length == 13 ? 1 : 0;
			for (int i = first; i < main.Length; i++)
				s.Append(i == half + first ? "11111" : "").Append(EanDigit(main[i], first == 1 && i <= half ? Ean13Parity[main[0] - '0'][i - 1] : 'L'));
			return s + "111" + AddOn(add);
		}

		/// <summary>UPC-E: six digits (and their check digit) in number system UPCESystem, then the add-on</summary>
		private string Upce(string d, out string caption)
		{
			Digits(d, "UPC-E");
			int m = d.Length - AddOnLength();
			if (m != 6 && m != 7)
				throw Bad("UPC-E has 6 digits, or 7 with its check digit" + (m == d.Length ? "" : ", then the add-on"));
			string e = d.Substring(0, 6), ns = ((int)UPCESystem).ToString(), upca;
			char last = e[5];
			// The last UPC-E digit picks how the number expands to UPC-A, which is needed only for
			// the check digit. For 425261 this gives 4210000526, and with system 0 the check is 4.
			if (last <= '2') upca = e.Substring(0, 2) + last + "0000" + e.Substring(2, 3);
			else if (last == '3') upca = e.Substring(0, 3) + "00000" + e.Substring(3, 2);
			else if (last == '4') upca = e.Substring(0, 4) + "00000" + e[4];
			else upca = e.Substring(0, 5) + "0000" + last;
			string check = "";
			// Any typed seventh digit is passed along so it can be verified; the check digit
			// itself is not drawn as bars.
			Mod10Digits(ns + upca + d.Substring(6, m - 6), 11, "UPC-E", ref check);
			string add = d.Substring(m);
			caption = ns + e + (ShowCheckCaption ? check : "") + (add.Length > 0 ? " " + add : "");
			StringBuilder s = new StringBuilder("111");
			// The check digit is carried by the parity pattern; systems other than 0 swap every L
			// and G.
			string parity = UpceParity[check[0] - '0'];
			for (int i = 0; i < 6; i++)
				s.Append(EanDigit(e[i], UPCESystem == enumUPCESystem.System0 ? parity[i] : (char)('L' + 'G' - parity[i])));
			// The end guard is six elements.
			return s + "111111" + AddOn(add);
		}

		#endregion
	}
}
