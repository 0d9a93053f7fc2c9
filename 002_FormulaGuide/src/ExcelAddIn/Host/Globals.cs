/*
 * Holds static state shared across the add-in: the ribbon UI, the Excel application, the add-in
 * instance and a status string.
 */
using System.Runtime.CompilerServices;
using FormulaGuide;
using Microsoft.Office.Core;
using Microsoft.Office.Interop.Excel;
using Microsoft.VisualBasic.CompilerServices;

namespace ExcelAddIn.Host
{
    [StandardModule]
    internal sealed class Globals
    {
        public static IRibbonUI RibbonUi;

        public static Application ExcelApp;

        public static ThisAddIn AddInInstance;

        public static string StatusText;

        [MethodImpl(MethodImplOptions.NoInlining)]
        static Globals()
        {
            ExcelApp = null;
            // The status starts as an empty string, not null, until something assigns it.
            StatusText = "";
        }
    }
}
