/*
 * Declares the shared types of the XlsCrt namespace: two mutable holders that wrap an int or a
 * double in a class, an event delegate, and the enumerations of numeric codes for versions,
 * errors, attributes, line styles, fill patterns, colors, fonts, paper and alignment. None of
 * these types holds logic or state beyond a single public field, so the numeric values of the enum
 * members are the only rules.
 */
using System.Drawing;
using System.Runtime.CompilerServices;

/// <summary>
/// Because this is a class, the int lives on the heap and any holder of the same reference sees
/// writes to value.
/// </summary>
internal class __boxed_System_Int32
{
	// Fields
	public int value;

	// Constructors
	public __boxed_System_Int32()
	{
	}
}

internal class __boxed_System_Double
{
	// Fields
	public double value;

	// Constructors
	public __boxed_System_Double()
	{
	}
}

/// <summary>
/// Declared outside the namespace, so callers reach it without a using for XlsCrt.
/// </summary>
public delegate void XlsEventHandler(object sender, XlsEventArgs e);

namespace XlsCrt
{
	public enum xlVersion
	{
		ver2003 = 2003,
		ver2002 = 2002,
		ver2000 = 2000,
		ver97 = 97,
		ver95 = 95
	}

	public enum xlErrorNo
	{
		/// <summary>
		/// Codes fall in bands: 0 is success, 1–9 and 20–24 sit low, 31–41 and 50 in the middle,
		/// 100 alone, 300–305 and 400–403 highest.
		/// </summary>
		errEmbedFile = 403,
		errInvalidFileName = 402,
		errMaxFileName = 401,
		errMutex = 400,
		errDoubleOpen = 305,
		errProtect = 304,
		errStream = 303,
		errTempOpen = 302,
		errTempCreate = 301,
		errCreate = 300,
		errFunction = 100,
		errOther = 50,
		errMemory2 = 41,
		errMemory1 = 40,
		errBreakCount = 38,
		errVarPoint = 37,
		errEndOfData = 36,
		errNoData = 35,
		errParam = 34,
		errAttr = 33,
		errLocate = 32,
		errLength = 31,
		errDelete = 24,
		errInsert = 23,
		errPaste = 22,
		errCopy = 21,
		errClear = 20,
		errComboFile = 9,
		errErrorValue = 8,
		errDataCat = 7,
		errAction = 6,
		errWrite = 5,
		errSheetNo = 4,
		errNotOpen = 3,
		errFileHandle = 2,
		errDontOpen = 1,
		errNoError = 0
	}

	public enum xlVarInsertMode
	{
		/// <summary>
		/// Nonzero members are distinct powers of two, so they can be combined with bitwise OR, for
		/// example 1 | 4 = 5.
		/// </summary>
		vmInvalidCellText = 4,
		vmInvalidTextBox = 2,
		vmInvalidAnswer = 1,
		vmAll = 0
	}

	public enum xlAttrType
	{
		atBackColor = 16,
		atForeColor = 15,
		atPattern = 14,
		atLineLeftUpCol = 13,
		atLineRightUpCol = 12,
		atLineBottomCol = 11,
		atLineTopCol = 10,
		atLineLeftCol = 9,
		atLineRightCol = 8,
		atLineLeftUp = 7,
		atLineRightUp = 6,
		atLineBottom = 5,
		atLineTop = 4,
		atLineLeft = 3,
		atLineRight = 2,
		atFontNo = 1,
		atFormatNo = 0
	}

	public enum xlLineStyle
	{
		/// <summary>
		/// Each value is n × 16777216, that is n &lt;&lt; 24, putting the style in the top byte and
		/// leaving the low 24 bits zero, for example lsDouble = 6 &lt;&lt; 24.
		/// </summary>
		lsMidChains = 218103808,
		lsMidChain2 = 201326592,
		lsSlnChain2 = 184549376,
		lsMidChain1 = 167772160,
		lsSlnChain1 = 150994944,
		lsMidBroken = 134217728,
		lsSlender = 117440512,
		lsDouble = 100663296,
		lsThick2 = 83886080,
		lsDot = 67108864,
		lsBroken = 50331648,
		lsThick = 33554432,
		lsNormal = 16777216,
		lsNone = 0,
		lsDefault = 0
	}

	public enum xlPattern
	{
		/// <summary>
		/// Same layout as xlLineStyle: pnNN equals NN &lt;&lt; 24, for example pn18 = 18 × 16777216
		/// = 301989888.
		/// </summary>
		pn18 = 301989888,
		pn17 = 285212672,
		pn16 = 268435456,
		pn15 = 251658240,
		pn14 = 234881024,
		pn13 = 218103808,
		pn12 = 201326592,
		pn11 = 184549376,
		pn10 = 167772160,
		pn09 = 150994944,
		pn08 = 134217728,
		pn07 = 117440512,
		pn06 = 100663296,
		pn05 = 83886080,
		pn04 = 67108864,
		pn03 = 50331648,
		pn02 = 33554432,
		pn01 = 16777216
	}

	public enum xlBoxType
	{
		btRight = 5,
		btLeft = 4,
		btUnder = 3,
		btOver = 2,
		btLtc = 1,
		btBox = 0
	}

	public enum xlPoint
	{
		ptEndPoint = 1,
		ptMaxPoint = 0
	}

	public enum xlClearMode
	{
		clAttr = 2,
		clValue = 1,
		clAll = 0
	}

	public enum xlOrient
	{
		orPortrait = 2,
		orLandscape = 0
	}

	public enum xlPaperSize
	{
		psB5 = 13,
		psB4 = 12,
		psA5 = 11,
		psA4 = 9,
		psA3 = 8,
		psExecutive = 7,
		psRegal = 5,
		psRejoer = 3,
		psLetter = 1
	}

	public enum xlColor
	{
		xcCyan = 15,
		xcPink = 14,
		xcYellow = 13,
		xcBlue = 12,
		xcGreen = 11,
		xcRed = 10,
		xcWhite = 9,
		xcBlack = 8,
		xcDefault = 0
	}

	public enum xlFontULine
	{
		fuDouble = 2,
		fuNormal = 1,
		fuNone = 0,
		fuDefault = 0
	}

	public enum xlFontStyle
	{
		/// <summary>
		/// Members are powers of two and may be OR-ed, for example xsBold | xsItalic = 3.
		/// </summary>
		xsDown = 16,
		xsUp = 8,
		xsStrike = 4,
		xsItalic = 2,
		xsBold = 1,
		xsNormal = 0,
		xsDefault = 0
	}

	public enum xlPosHorz
	{
		/// <summary>
		/// Horizontal codes use 20–27 and turn codes use 100–103, so the two enums never share a
		/// value.
		/// </summary>
		phEven = 27,
		phSelCenter = 26,
		phBothEven = 25,
		phLoop = 24,
		phRight = 23,
		phCenter = 22,
		phLeft = 21,
		phNormal = 20
	}

	public enum xlPosTurn
	{
		ptTurn90 = 103,
		ptRvTurn90 = 102,
		ptVert = 101,
		ptHorz = 100
	}

	public enum xlPosVert
	{
		pvEven = 4,
		pvBothEven = 3,
		pvDown = 2,
		pvCenter = 1,
		pvUp = 0
	}

	/// <summary>
	/// Ordinals 0–21 differ from the public xlAttrType numbering, so the two cannot be cast into
	/// each other by value.
	/// </summary>
	internal enum xlAttr
	{
		Pattern = 13,
		Break = 21,
		FontStyle = 4,
		Joint = 20,
		Fit = 19,
		OverReturn = 18,
		PosTurn = 17,
		PosVert = 16,
		PosHorz = 15,
		BackColor = 14,
		Box = 12,
		LineLeftUp = 11,
		LineRightUp = 10,
		LineBottom = 9,
		LineTop = 8,
		LineLeft = 7,
		LineRight = 6,
		FontULine = 5,
		FontColor = 3,
		FontPoint = 2,
		FontName = 1,
		Format = 0
	}
}
