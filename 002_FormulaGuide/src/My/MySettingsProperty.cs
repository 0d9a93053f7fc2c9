/*
 * Exposes the program's shared settings through a static Settings property, which returns
 * MySettings.Default: one synchronized instance built once by the MySettings static constructor.
 */
using System.CodeDom.Compiler;
using System.ComponentModel.Design;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;

namespace FormulaGuide.My
{
    [DebuggerNonUserCode]
    [HideModuleName]
    [StandardModule]
    internal sealed class MySettingsProperty
    {
        [HelpKeyword("My.Settings")]
        internal static MySettings Settings
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                // Every read returns that same instance; nothing is created or reloaded here.
                return MySettings.Default;
            }
        }
    }
}
