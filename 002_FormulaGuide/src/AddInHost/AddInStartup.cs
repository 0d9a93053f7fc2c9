namespace AddInHost
{
    using System;
    using System.Windows.Forms;
    using Microsoft.Office.Core;
    using Microsoft.Office.Tools.Excel;
    using Excel = Microsoft.Office.Interop.Excel;
    using Microsoft.Office.Tools.Ribbon;
    using System.Runtime.CompilerServices;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "10.0.0.0")]
    [System.Diagnostics.DebuggerNonUserCodeAttribute()]
    internal sealed class AddInStartup
    {
        
        private static global::FormulaGuide.ThisAddIn thisAddIn;
        
        private static global::Microsoft.Office.Tools.Excel.ApplicationFactory applicationFactory;
        
        private static global::RibbonUI.RibbonCollection ribbons;
        
        [MethodImpl(MethodImplOptions.NoInlining)]
        private AddInStartup()
        {
        }
        
        internal static global::FormulaGuide.ThisAddIn ThisAddIn
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                return thisAddIn;
            }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                if ((thisAddIn == null))
                {
                    thisAddIn = value;
                }
                else
                {
                    throw new System.NotSupportedException();
                }
            }
        }
        
        [MethodImpl(MethodImplOptions.NoInlining)]
        [SpecialName()]
        internal static global::Microsoft.Office.Tools.Excel.ApplicationFactory GetApplicationFactory()
        {
            return applicationFactory;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        [SpecialName()]
        internal static void SetApplicationFactory(global::Microsoft.Office.Tools.Excel.ApplicationFactory factory)
        {
            if ((applicationFactory == null))
            {
                applicationFactory = factory;
            }
            else
            {
                throw new System.NotSupportedException();
            }
        }
        
        [MethodImpl(MethodImplOptions.NoInlining)]
        [SpecialName()]
        internal static global::RibbonUI.RibbonCollection GetRibbonCollection()
        {
            if ((ribbons == null))
            {
                ribbons = new global::RibbonUI.RibbonCollection(applicationFactory.GetRibbonFactory());
            }
            return ribbons;
        }
    }
}
