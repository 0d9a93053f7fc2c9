' Stands in for the resource designer file of the add-in. The art is missing: every image is a
' blank placeholder. customUI is the ribbon XML, embedded from My\customUI.xml.
Namespace My.Resources
<Global.Microsoft.VisualBasic.HideModuleName()>
Friend Module Resources
    Private Function Blank() As Bitmap
        Return New Bitmap(16, 16)
    End Function

    Friend ReadOnly Property customUI As String
        Get
            Using sr As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("customUI.xml"))
                Return sr.ReadToEnd()
            End Using
        End Get
    End Property

    Friend ReadOnly Property BgColor As Bitmap = Blank()
    Friend ReadOnly Property BgColorCount As Bitmap = Blank()
    Friend ReadOnly Property BgColorSum As Bitmap = Blank()
    Friend ReadOnly Property EvaluateExp As Bitmap = Blank()
    Friend ReadOnly Property EvaluateRange As Bitmap = Blank()
    Friend ReadOnly Property FgColor As Bitmap = Blank()
    Friend ReadOnly Property FgColorCount As Bitmap = Blank()
    Friend ReadOnly Property FgColorSum As Bitmap = Blank()
    Friend ReadOnly Property FillNum As Bitmap = Blank()
    Friend ReadOnly Property GetComment As Bitmap = Blank()
    Friend ReadOnly Property GetFormula As Bitmap = Blank()
    Friend ReadOnly Property MergeCellsCount As Bitmap = Blank()
    Friend ReadOnly Property MergeSum As Bitmap = Blank()
    Friend ReadOnly Property Mvlookup As Bitmap = Blank()
    Friend ReadOnly Property NumScope As Bitmap = Blank()
    Friend ReadOnly Property Perspective As Bitmap = Blank()
    Friend ReadOnly Property RandomSampling As Bitmap = Blank()
    Friend ReadOnly Property RoundEx As Bitmap = Blank()
    Friend ReadOnly Property TextCommon As Bitmap = Blank()
    Friend ReadOnly Property TextGetExp As Bitmap = Blank()
    Friend ReadOnly Property TextGetNum As Bitmap = Blank()
    Friend ReadOnly Property TextMatch As Bitmap = Blank()
    Friend ReadOnly Property TextMatchRate As Bitmap = Blank()
    Friend ReadOnly Property TextOverlap As Bitmap = Blank()
    Friend ReadOnly Property ZXing As Bitmap = Blank()
    Friend ReadOnly Property ZhCode As Bitmap = Blank()
    Friend ReadOnly Property ZhLunarDate As Bitmap = Blank()
    Friend ReadOnly Property arrow_right_24 As Bitmap = Blank()
    Friend ReadOnly Property check_16px As Bitmap = Blank()
    Friend ReadOnly Property empty_filter_16px As Bitmap = Blank()
    Friend ReadOnly Property info As Bitmap = Blank()
    Friend ReadOnly Property left As Bitmap = Blank()
    Friend ReadOnly Property lgNullCell As Bitmap = Blank()
    Friend ReadOnly Property lgiferror As Bitmap = Blank()
    Friend ReadOnly Property right As Bitmap = Blank()
End Module
End Namespace
