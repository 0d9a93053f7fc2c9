/*
 * Static helpers for an Excel add-in: string and path utilities, a recursive directory copy, a
 * message box and status-bar text through the shared Globals.ExcelApp, reading and writing Range
 * values as 2D arrays, converting images to and from OLE picture objects, and string settings
 * stored under HKEY_CURRENT_USER\Software. The methods keep no state of their own, and those
 * touching Excel depend on Globals.ExcelApp being set by the host. ReadRange and WriteRange share
 * one array layout, with a single cell held at index [1,1], so data read by one can be passed to
 * the other.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text;
using Microsoft.Office.Tools.Excel;
using Excel = Microsoft.Office.Interop.Excel;
using Microsoft.Office.Core;
using Microsoft.VisualBasic;
using System.Windows.Forms;
using System.Drawing;
using System.Reflection;
using System.IO;
using ExcelAddIn.Host;

namespace Utilities
{
    internal static class FileAndMessageHelper
    {
        /// <summary>
        /// Counts bytes under Encoding.Default, so the result depends on that encoding; a non-ASCII
        /// character can count as more than one byte.
        /// </summary>
        public static long GetByteLength(string e3)
        {
            return Encoding.Default.GetByteCount(e3);
        }
        /// <summary>
        /// Splits a path at its last backslash: for "C:\dir\file.xls" InStrRev gives 7, so e5
        /// becomes "C:\dir\" with the backslash kept and e6 becomes "file.xls". A trailing
        /// backslash leaves e6 empty.
        /// </summary>
        public static bool SplitAtLastDelimiter(string e4, ref string e5, ref string e6)
        {
            bool result = default(bool);
            if (Information.IsDBNull(e4))
            {
                result = false;
                return result;
            }
            int loc = Strings.InStrRev(e4, "\\", -1, CompareMethod.Binary);
            // No backslash means no split; the ref arguments are left unchanged and false is
            // returned.
            if (loc == 0)
            {
                result = false;
                return result;
            }
            e5 = Strings.Left(e4, loc);
            e6 = Strings.Right(e4, Strings.Len(e4) - loc);
            result = true;
            return result;
        }
        /// <summary>
        /// Copies every file and subfolder of e7 into e8, creating e8 if needed and overwriting
        /// files that already exist. Any exception ends the copy with false, and files copied
        /// before it stay in place.
        /// </summary>
        public static bool CopyDirectory(string e7, string e8)
        {
            bool result = false;
            try
            {
                if (!Directory.Exists(e8))
                    Directory.CreateDirectory(e8);
                DirectoryInfo lodir = new DirectoryInfo(e7);
                DirectoryInfo tardir = new DirectoryInfo(e8);
                foreach (FileInfo fi in lodir.GetFiles())
                {
                    fi.CopyTo(e8 + "\\" + fi.Name, true);
                }
                foreach (DirectoryInfo di in lodir.GetDirectories())
                {
                    // Recursion builds each target path from the parent target plus the subfolder
                    // name, so the tree shape is kept.
                    CopyDirectory(di.FullName, e8 + "\\" + di.Name);
                }
                result = true;
            }
            catch (Exception exp)
            {
                result = false;
            }
            return result;
        }
        /// <summary>
        /// Wraps Interaction.MsgBox with the add-in's default title and returns the boxed
        /// MsgBoxResult.
        /// </summary>
        public static object ShowMessage(string e9, MsgBoxStyle e10 = MsgBoxStyle.OkOnly, string e11 = "公式向导")
        {
            return Interaction.MsgBox(e9, e10, e11);
        }
        /// <summary>
        /// Removes every character matched by \w, which in .NET includes Unicode letters and digits
        /// such as CJK characters, and every printable ASCII character from '!' to '~'. What
        /// remains is whitespace and non-ASCII symbols: "ab 1，" becomes " ，".
        /// </summary>
        public static string RegexReplace(string e12)
        {
            System.Text.RegularExpressions.Regex reg;
            string result = "";
            reg = new System.Text.RegularExpressions.Regex("[\\w!-~]");
            result = reg.Replace(e12, "");
            reg = null;
            return result;
        }
        /// <summary>
        /// Writes the text only when an Excel application is set; the return value is always null.
        /// </summary>
        public static object SetStatusBarText(string e13)
        {
            if (Globals.ExcelApp != null)
                Globals.ExcelApp.StatusBar = e13;
            object result = default(object);
            return result;
        }
    }
}
namespace FormulaGuide
{
    public class ExcelHelper
    {
        /// <summary>
        /// Returns false only for a null range. Otherwise data holds values indexed from 1 in both
        /// dimensions, matching the array Excel returns for a multi-cell Range.Value.
        /// </summary>
        public static bool ReadRange(Excel.Range rng, ref object[,] data)
        {
            bool result = false;
            if (rng == null)
                return false;
            if (rng.Cells.Count == 1)
            {
                // A single cell's Value is a scalar, not an array, so a 2x2 array is allocated and
                // only [1,1] is filled. Callers can then read element [1,1] in both cases.
                data = new object[2, 2];
                data[1, 1] = rng.Cells[1, 1].Value;
            }
            else if (rng.Cells.Count > 1)
            {
                data = rng.Value as object[,];
            }
            result = true;
            return result;
        }
        /// <summary>
        /// Writes data starting at the top-left cell of tar, sized to rows by cols. For example,
        /// rows 3 and cols 2 fill a block three rows down and two columns across.
        /// </summary>
        public static bool WriteRange(Excel.Range tar, ref object[,] data, long rows, long cols)
        {
            bool result = false;
            if (tar == null || data == null)
                return false;
            if ((rows * cols) == 1)
            {
                // UBound is checked first so that an array too small to hold index [1,1] is
                // skipped instead of throwing.
                if (Information.UBound(data, 1) >= 1 && Information.UBound(data, 2) >= 1)
                {
                    tar.Cells[1, 1].Value = data[1, 1];
                }
            }
            else if ((rows * cols) > 1)
            {
                object sel = tar.Cells[1, 1];
                object[] objs = { rows, cols };
                bool[] rcs = { true, true };
                // Resize is called through late binding with copy-back flags. rows and cols are
                // then read back from objs, and the whole array is assigned to the resized block
                // in one Value call.
                sel = Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(sel, null, "Resize", objs, null, null, rcs);
                if (rcs[0]) rows = (long)Microsoft.VisualBasic.CompilerServices.Conversions.ChangeType(objs[0], typeof(long));
                if (rcs[1]) cols = (long)Microsoft.VisualBasic.CompilerServices.Conversions.ChangeType(objs[1], typeof(long));
                Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateSetComplex(sel, null, "Value", new object[] { data }, null, null, false, true);
            }
            result = true;
            return result;
        }
        /// <summary>
        /// Returns the current selection clipped to its sheet's used range. Null comes back when
        /// the selection is not a Range, such as a shape, or when it lies wholly outside the used
        /// range.
        /// </summary>
        public static Excel.Range GetSelectionValid()
        {
            Excel.Range selrng = Globals.ExcelApp.Selection as Excel.Range;
            if (selrng == null)
                return null;
            Excel.Worksheet wst = selrng.Worksheet;
            selrng = Globals.ExcelApp.Intersect(wst.UsedRange, selrng, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value);
            if (selrng == null)
                return null;
            return selrng;
        }
        public static bool isExcelInstalled()
        {
            // Only checks that the Excel.Application ProgID is registered; no Excel instance is
            // started.
            Type oExcelType = Type.GetTypeFromProgID("Excel.Application");
            if (oExcelType == null)
                return false;
            return true;
        }
        /// <summary>
        /// Returns 0 when Globals.ExcelApp is missing or its Version text fails to convert.
        /// </summary>
        public static double GetExcelVersion_ByApp()
        {
            double lfVersion = 0;
            try
            {
                lfVersion = System.Convert.ToDouble(Globals.ExcelApp.Version);
            }
            catch (Exception ex)
            {
                lfVersion = 0;
            }
            return lfVersion;
        }
    }
    /// <summary>
    /// Derives from AxHost only to reach its protected static converters between Image and
    /// IPictureDisp. The empty CLSID constructor is not used by the static methods.
    /// </summary>
    public class IPictureDispConver : AxHost
    {
        public IPictureDispConver() : base("")
        { }
        public static stdole.IPictureDisp ImageToPictureDisp(Image image)
        {
            return (stdole.IPictureDisp)GetIPictureDispFromPicture(image);
        }
        public static Image PictureDispToImage(stdole.IPictureDisp pictureDisp)
        {
            return GetPictureFromIPicture(pictureDisp);
        }
    }
    /// <summary>
    /// Keeps string settings under HKEY_CURRENT_USER\Software\appName, or under Software\seg0\seg1
    /// in the four-argument overloads. Reads fall back to defaultValue when the key or value is
    /// missing or on any error. Writes create the key path if needed and return false on error.
    /// </summary>
    public class RegistryHelper
    {
        public static string GetValue(string appName, string key, string defaultValue)
        {
            string result = defaultValue;
            try
            {
                Microsoft.Win32.RegistryKey rootReg = Microsoft.Win32.Registry.CurrentUser;
                Microsoft.Win32.RegistryKey reg = rootReg.OpenSubKey(@"Software\" + appName);
                if (reg != null)
                {
                    // Conversions.ToString turns whatever value type is stored into text.
                    // defaultValue is used when the value name is absent.
                    result = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(reg.GetValue(key, defaultValue));
                    reg.Close();
                }
            }
            catch (Exception exp)
            { }
            return result;
        }
        public static bool SetValue(string appName, string key, string v)
        {
            bool result = false;
            try
            {
                Microsoft.Win32.RegistryKey rootReg = Microsoft.Win32.Registry.CurrentUser;
                // CreateSubKey opens the key for writing, creating it if absent. The value is
                // stored as a string.
                Microsoft.Win32.RegistryKey reg = rootReg.CreateSubKey(@"Software\" + appName);
                if (reg != null)
                {
                    reg.SetValue(key, v);
                    reg.Close();
                    result = true;
                }
            }
            catch (Exception exp)
            { }
            return result;
        }
        public static string GetValue(string seg0, string seg1, string key, string defaultValue)
        {
            string result = defaultValue;
            try
            {
                Microsoft.Win32.RegistryKey rootReg = Microsoft.Win32.Registry.CurrentUser;
                Microsoft.Win32.RegistryKey reg = rootReg.OpenSubKey(@"Software\" + seg0 + "\\" + seg1);
                if (reg != null)
                {
                    result = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(reg.GetValue(key, defaultValue));
                    reg.Close();
                }
            }
            catch (Exception exp)
            { }
            return result;
        }
        public static bool SetValue(string seg0, string seg1, string key, string v)
        {
            bool result = false;
            try
            {
                Microsoft.Win32.RegistryKey rootReg = Microsoft.Win32.Registry.CurrentUser;
                Microsoft.Win32.RegistryKey reg = rootReg.CreateSubKey(@"Software\" + seg0 + "\\" + seg1);
                if (reg != null)
                {
                    reg.SetValue(key, v);
                    reg.Close();
                    result = true;
                }
            }
            catch (Exception exp)
            { }
            return result;
        }
    }
}
