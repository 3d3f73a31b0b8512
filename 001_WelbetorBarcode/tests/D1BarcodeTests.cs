/*
 * xUnit tests that build barcodes through Make and compare the width strings and captions Encode
 * produces against worked examples, check that bad data throws an ArgumentException naming the
 * symbology, and draw a rotated symbol to a bitmap and a metafile. Make sets ShowCheckCaption, so
 * captions include the check characters.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using Xunit;

namespace Welbetor.Barcode.Tests
{
	// Encodings are the bar and space widths the drawing uses (see D1Barcode.Encode); expected values
	// come from the symbology standards and their published examples.
	public class D1BarcodeTests
	{
		private static D1Barcode Make(enumBarType type, string data, bool check = false, enumSupplement add = enumSupplement.None)
		{
			// Data is set last because its setter encodes with the settings already in place.
			D1Barcode b = new D1Barcode("") { BarType = type, CheckDigit = check, ShowCheckCaption = true, SupplementType = add };
			b.Data = data;
			return b;
		}

		private static string Bars(D1Barcode b)
		{
			return b.Encode(out _);
		}

		private static string Caption(D1Barcode b)
		{
			b.Encode(out string caption);
			return caption;
		}

		[Fact]
		public void Code39_AddsMod43CheckAndSpellsFullAsciiInPairs()
		{
			D1Barcode b = Make(enumBarType.Code39, "CODE39", true);
			Assert.Equal("CODE39W", Caption(b));
			Assert.StartsWith("1w11w1w11" + "1" + "w1w11w111", Bars(b));
			// 'a' is spelled "+A" and '\0' is "%U", so both symbols must give the same widths.
			Assert.Equal(Bars(Make(enumBarType.Code39, "+A%U")), Bars(Make(enumBarType.Code39Ext, "a\0")));
		}

		[Fact]
		public void Code93_AddsCAndKChecks()
		{
			// TEST93 carries the check characters "+6"
			Assert.Equal("113121" + "121311", Bars(Make(enumBarType.Code93, "TEST93")).Substring(42, 12));
		}

		[Fact]
		public void Code128_SetCPairsWithMod103Check()
		{
			// Start C (105), 12, 34 and check 82, then the stop.
			Assert.Equal("211232" + "112232" + "131123" + "121241" + "2331112", Bars(Make(enumBarType.Code128, "1234")));
		}

		[Fact]
		public void Gs1128_PutsFnc1AfterStartAndBeforeVariableLengthFieldEnds()
		{
			D1Barcode b = Make(enumBarType.SSCC18, "37610425002123456");
			Assert.Equal("(00) 376104250021234569", Caption(b));
			// Start C, FNC1, then the pair 00.
			Assert.StartsWith("211232" + "411131" + "212222", Bars(b));
			// Start B, FNC1, '1', '0', 'A', 'B', then an FNC1 ending the variable-length AI 10
			// field.
			Assert.StartsWith("211214" + "411131" + "123221" + "123122" + "111323" + "131123" + "411131", Bars(Make(enumBarType.EAN128, "(10)AB(21)1")));
		}

		[Theory]
		[InlineData(enumBarType.EAN13, "590123412345", "5901234123457")]
		[InlineData(enumBarType.EAN8, "9638507", "96385074")]
		[InlineData(enumBarType.UPCA, "03600029145", "036000291452")]
		[InlineData(enumBarType.UPCE, "425261", "04252614")]
		[InlineData(enumBarType.ISBN, "0-306-40615-2", "9780306406157")]
		public void EanUpc_ComputesCheckDigit(enumBarType type, string data, string caption)
		{
			Assert.Equal(caption, Caption(Make(type, data)));
		}

		[Fact]
		public void EanUpc_GuardsParityAndAddOns()
		{
			// EAN-8 96385074: left digits odd (L) parity, right digits R, guards 101 01010 101
			Assert.Equal("111" + "3112" + "1114" + "1411" + "1213" + "11111" + "1231" + "3211" + "1312" + "1132" + "111", Bars(Make(enumBarType.EAN8, "96385074")));
			// the 5-digit add-on 52495 has checksum 1, parity GLGLL; 34 is 2 mod 4, parity GL
			Assert.EndsWith("9112" + "1321" + "11" + "2122" + "11" + "2311" + "11" + "3112" + "11" + "1231", Bars(Make(enumBarType.EAN13, "590123412345752495", add: enumSupplement.Supplement5)));
			// 34 % 4 = 2, so the parity is GL: the 3 reversed, then the 4 as L.
			Assert.EndsWith("9112" + "1141" + "11" + "1132", Bars(Make(enumBarType.UPCA, "03600029145234", add: enumSupplement.Supplement2)));
		}

		[Fact]
		public void TwoOfFive_InterleavesPairsAndAddsMod10Check()
		{
			Assert.Equal("12345670", Caption(Make(enumBarType.Interleaved25, "1234567", true)));
			// T5 for 1 and 2 interleave bit by bit.
			Assert.Equal("1111" + "w11w1111ww" + "w11", Bars(Make(enumBarType.Interleaved25, "12")));
			// The digit's widths are followed by a narrow gap and then the stop.
			Assert.Equal("411111" + "w111w" + "1" + "41111", Bars(Make(enumBarType.MAT25, "1")));
		}

		[Fact]
		public void Msi_AddsLuhnCheck()
		{
			Assert.Equal("12345674", Caption(Make(enumBarType.MSI, "1234567", true)));
			// The bits of 1 are 0001 and the check digit is 8 (2 × 1 = 2); the expected string
			// shows only the first four bits.
			Assert.Equal("w1" + "1w1w1ww1" + "1w1", Bars(Make(enumBarType.MSI, "1")));
		}

		[Fact]
		public void Codabar_FramesDataWithChosenStartAndStop()
		{
			D1Barcode b = Make(enumBarType.CodaBar, "1");
			b.CodaBarStartChar = enumCodaBarChar.cbaC;
			b.CodaBarEndChar = enumCodaBarChar.cbaD;
			// C, then 1, then D, joined by narrow gaps.
			Assert.Equal("111w1ww" + "1" + "1111ww1" + "1" + "111www1", Bars(b));
		}

		[Fact]
		public void Code11_AddsCCheckAndKPastTenCharacters()
		{
			Assert.Equal("123-455", Caption(Make(enumBarType.Code11, "123-45", true)));
			// Past ten characters, the C check is 3 and the K check is 2.
			Assert.Equal("123-456789012332", Caption(Make(enumBarType.Code11, "123-4567890123", true)));
		}

		[Fact]
		public void Postal_TallAndShortBarsWithMod10Check()
		{
			// POSTNET 55555: check digit 5, each 5 is short-tall-short-tall-short; PLANET inverts the bars
			Assert.Equal("T" + string.Concat(Enumerable.Repeat("1S1T1S1T1S", 6)) + "1T", Bars(Make(enumBarType.POSTNET, "55555")));
			// Zero's pattern 11000, inverted for PLANET.
			Assert.StartsWith("T" + "1S1S1T1T1T", Bars(Make(enumBarType.PLANET, "00000000000")));
		}

		[Theory]
		[InlineData(enumBarType.CodaBar, "A1")]
		[InlineData(enumBarType.Code11, "12A")]
		[InlineData(enumBarType.Code128_A, "a")]
		[InlineData(enumBarType.Code128_C, "123")]
		[InlineData(enumBarType.Code39, "abc")]
		[InlineData(enumBarType.Code39Ext, "\u00e9")]
		[InlineData(enumBarType.Code93, "")]
		[InlineData(enumBarType.EAN13, "12345")]
		[InlineData(enumBarType.EAN13, "5901234123458")]
		[InlineData(enumBarType.UPCE, "42526A")]
		[InlineData(enumBarType.ISBN, "123")]
		[InlineData(enumBarType.Interleaved25, "12-3")]
		[InlineData(enumBarType.MSI, "1.5")]
		[InlineData(enumBarType.POSTNET, "1234")]
		[InlineData(enumBarType.SSCC18, "123")]
		public void BadData_ThrowsWithTheReason(enumBarType type, string data)
		{
			// Every case fails a different validation, with CheckDigit on so that the wrong EAN-13
			// check digit is caught.
			ArgumentException e = Assert.Throws<ArgumentException>(() => Make(type, data, true));
			Assert.Contains(type.ToString(), e.Message);
		}

		[Fact]
		public void Draws_RotatedAtDpiAndFramesTheMetafile()
		{
			// narrow bar 2 px at 96 dpi, bars 20 px; Code 128 "1234" is 57 modules plus 2 x 10 quiet
			D1Barcode b = Make(enumBarType.Code128, "1234");
			b.NarrowBarWidth = 2 * 2.54f / 96;
			b.BarHeight = 20 * 2.54f / 96;
			b.ShowCaption = false;
			b.BackColor = Color.White;
			b.BarColor = Color.Black;
			b.Rotation = enumRotation.R90;
			using (Bitmap bmp = new Bitmap(40, 200))
			{
				bmp.SetResolution(96, 96);
				using (Graphics g = Graphics.FromImage(bmp))
					b.DrawBarcode(g, new Point(5, 0));
				// Rotated 90 degrees, the length runs down Y: rows 0 to 19 are quiet zone, the
				// start's first 4 px bar covers 20 to 23, and a 2 px space follows.
				Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(15, 18).ToArgb());
				Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(15, 22).ToArgb());
				Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(15, 25).ToArgb());
				// Outside the drawn box at X 5 to 24, the bitmap stays transparent.
				Assert.Equal(0, bmp.GetPixel(2, 22).A);
			}
			float dpi;
			using (Graphics screen = Graphics.FromHwnd(IntPtr.Zero))
				dpi = screen.DpiY;
			using (Metafile mf = b.CreateMetaFile())
			{
				// 77 narrow widths of 2 px at 96 dpi scale to the screen's dpi, and after the R90
				// turn the metafile's height is the barcode's length.
				Assert.Equal(Math.Ceiling(77 * 2 * dpi / 96), (double)mf.Height, 0);
				Assert.Equal(mf.Size, b.Size);
			}
		}
	}
}
