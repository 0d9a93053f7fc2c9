using System.ComponentModel;
using System.Configuration;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Runtime.Versioning;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.CodeDom.Compiler;
using System.Diagnostics.CodeAnalysis;

namespace FormulaGuide
{
    [GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0")]
    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal sealed class MySettings : ApplicationSettingsBase
    {
        private static MySettings defaultInstance;
        [MethodImpl(MethodImplOptions.NoInlining)]
        static MySettings() => defaultInstance = (MySettings)SettingsBase.Synchronized(new MySettings());
        [MethodImpl(MethodImplOptions.NoInlining)]
        [DebuggerNonUserCode]
        public MySettings()
        {
        }

        public static MySettings Default
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return defaultInstance;
            }
        }
    }
}
