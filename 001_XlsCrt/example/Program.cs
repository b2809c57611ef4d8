using System;
using XlsCrt;

/// <summary>
/// What a caller of the library does: declares an XlsEventHandler event, handles it, raises it,
/// and computes option values from the enums.
/// </summary>
public class Program
{
    public event XlsEventHandler Written;

    public static int Main()
    {
        var program = new Program();
        program.Written += (sender, e) => Console.WriteLine("event: " + e.GetType().Name + " from " + sender.GetType().Name);
        program.Write();

        Console.WriteLine("font style: " + FontStyle(xlFontStyle.xsBold, xlFontStyle.xsItalic));
        Console.WriteLine("border style of lsDouble: " + BorderStyleNumber(xlLineStyle.lsDouble));
        Console.WriteLine("border style of lsDot: " + BorderStyleNumber(xlLineStyle.lsDot));
        return 0;
    }

    /// <summary>Raises Written with an XlsEventArgs.</summary>
    public void Write()
    {
        Written?.Invoke(this, new XlsEventArgs());
    }

    /// <summary>Combines font styles into one value.</summary>
    public static int FontStyle(params xlFontStyle[] styles)
    {
        var value = xlFontStyle.xsNormal;
        foreach (var style in styles)
            value |= style;
        return (int)value;
    }

    /// <summary>The border style number kept in the top byte of an xlLineStyle.</summary>
    public static int BorderStyleNumber(xlLineStyle style)
    {
        return (int)style >> 24;
    }
}
