/*
 * Declares an interface marked ComVisible, so COM clients can call ImportData and Addin_UndoCall
 * through it.
 */
namespace FormulaGuide
{
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using Excel = Microsoft.Office;

    [ComVisible(true)]
    public interface IAddInUtilities
    {
        void ImportData();
        object Addin_UndoCall();
    }
}
