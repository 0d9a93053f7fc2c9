/*
 * Defines BakType, with four enum members numbered zero through three by default.
 */
namespace FormulaGuide
{
    using System.Windows.Forms;
    using System.IO;
    using Excel = Microsoft.Office;

    public enum BakType
    {
        File,
        RngValue,
        RngFmt,
        Rng
    }
}
