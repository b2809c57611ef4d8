/*
 * Checks that Write raises Written with an XlsEventArgs and that the enum helpers yield the
 * expected style numbers.
 */
using XlsCrt;
using Xunit;

public class XlsCrtTests
{
    [Fact]
    public void EventIsRaisedAndOptionsAreComputedFromTheEnums()
    {
        var program = new Program();
        object seen = null;
        program.Written += (sender, e) => seen = e;
        program.Write();
        Assert.IsType<XlsEventArgs>(seen);

        Assert.Equal(3, Program.FontStyle(xlFontStyle.xsBold, xlFontStyle.xsItalic));
        // Only the top byte of each xlLineStyle survives the shift by 24.
        Assert.Equal(6, Program.BorderStyleNumber(xlLineStyle.lsDouble));
        Assert.Equal(4, Program.BorderStyleNumber(xlLineStyle.lsDot));
    }
}
