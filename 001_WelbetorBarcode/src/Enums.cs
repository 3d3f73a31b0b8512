namespace Welbetor.Barcode
{
	/// <summary>
	/// Barcode Alignments
	/// </summary>
	public enum enumAlignment: int
	{
		/// <summary>Align to the left</summary>
		opLeft = 0,
		/// <summary>Align to the right</summary>
		opRight  = 1,
		/// <summary>Center the barcode</summary>
		opCenter = 2,
	}
	/// <summary>
	/// Barcode Types
	/// </summary>
	public enum enumBarType : int
    {
		/// <summary>
		/// No symbology yet: nothing is drawn
		/// </summary>
		_NULL = -1,
        /// <summary>
		/// CodaBar
		/// </summary>
        CodaBar = 0,
		/// <summary>
		/// Code11
		/// </summary>
		Code11 = 1,
        /// <summary>
		/// Code128
		/// </summary>
        Code128 = 2,
		/// <summary>
		/// Code128 A
		/// </summary>
		Code128_A = 3,
		/// <summary>
		/// Code128 B
		/// </summary>
		Code128_B = 4,
		/// <summary>
		/// Code128 C
		/// </summary>
		Code128_C = 5,
        /// <summary>
		/// Code39
		/// </summary>
        Code39 = 6,
		/// <summary>
		/// Code39 Extended
		/// </summary>
		Code39Ext = 7,
		/// <summary>
		/// Code93
		/// </summary>
		Code93 = 8,
		/// <summary>
		/// EAN128
		/// </summary>
		EAN128 = 9,
		/// <summary>
		/// EAN13
		/// </summary>
		EAN13 = 10,
		/// <summary>
		/// EAN8
		/// </summary>
		EAN8 = 11,
		/// <summary>
		/// Interleaved25
		/// </summary>
		Interleaved25 = 12,
		/// <summary>
		/// ISBN
		/// </summary>
		ISBN = 13,
		/// <summary>
		/// JAN13
		/// </summary>
		JAN13 = 14,
		/// <summary>
		/// JAN8
		/// </summary>
		JAN8 = 15,
		/// <summary>
		/// MAT25
		/// </summary>
		MAT25 = 16,
		/// <summary>
		/// MSI
		/// </summary>
		MSI = 17,
		/// <summary>
		/// Planet
		/// </summary>
		PLANET = 18,
		/// <summary>
		/// POSTNET
		/// </summary>
		POSTNET = 19,
		/// <summary>
		/// SCC14
		/// </summary>
		SCC14 = 21,
		/// <summary>
		/// SSCC18
		/// </summary>
		SSCC18 = 20,
		/// <summary>
		/// UPCA
		/// </summary>
		UPCA = 22,
		/// <summary>
		/// UPCE
		/// </summary>
		UPCE = 23,
	}
	/// <summary>
	/// Codabar Start and Stop characters
	/// </summary>
    public enum enumCodaBarChar: int
    {
        /// <summary>
		/// "A"
		/// </summary>
        cbaA = 0,
		/// <summary>
		/// "B"
		/// </summary>
		cbaB = 1,
		/// <summary>
		/// "C"
		/// </summary>
		cbaC = 2,
		/// <summary>
		/// "D"
		/// </summary>
		cbaD = 3,
    }
	/// <summary>
	/// Barcode Border Styles
	/// </summary>
	public enum enumBorderStyle: int
	{
		/// <summary>None</summary>
		NoBorder = 0,
		/// <summary>A Dotted border</summary>
		DashBorder = 1,
		/// <summary>A Solid border</summary>
		SolidBorder = 2,
	}

	/// <summary>
	/// Barcode Angles
	/// </summary>
	public enum enumRotation: int
	{
		/// <summary>Draw barcode normally</summary>
		R0 = 0,
		/// <summary>Rotate Barcode 90 degrees</summary>
		R90 = 1,
		/// <summary>Rotate Barcode 180 degrees</summary>
		R180 = 2,
		/// <summary>Rotate Barcode 270 degrees</summary>
		R270 = 3,
	}
	/// <summary>
	/// Barcode Suppliment Options
	/// </summary>
	public enum enumSupplement: int
	{
		/// <summary>None</summary>
		None = 0,
		/// <summary>2 Digit Suppliment</summary>
		Supplement2 = 1,
		/// <summary>5 Digit Suppliment</summary>
		Supplement5 = 2,
	}
    /// <summary>
    /// Systems for the UPCE code
    /// </summary>
    public enum enumUPCESystem : int
    {
        /// <summary>
        /// Start with 0
        /// </summary>
        System0 = 0,
        /// <summary>
        /// Start with 1
        /// </summary>
        System1 = 1,
    }
}
