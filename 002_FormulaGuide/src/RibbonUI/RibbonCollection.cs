namespace RibbonUI
{
    using Microsoft.Office.Core;
    using Microsoft.Office.Tools.Ribbon;
    using System.Runtime.CompilerServices;
    using Excel = Microsoft.Office.Interop.Excel;
    using Office = Microsoft.Office.Core;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "10.0.0.0")]
    [System.Diagnostics.DebuggerNonUserCodeAttribute()]
    internal sealed class RibbonCollection : RibbonCollectionBase
    {
        
        [MethodImpl(MethodImplOptions.NoInlining)]
        internal RibbonCollection(RibbonFactory factory) : 
                base(factory)
        {
        }
    }
}
