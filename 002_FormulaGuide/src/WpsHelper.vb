' Rewrites ribbon XML so that built-in Office icons come through a callback instead of the
' imageMso attribute, and adds range and clipboard image helpers. EditUI or GetReplacedMsoXml
' records each control id with its imageMso name in the shared mDic and replaces the attribute
' with getImage. getMsoImage later looks up that id to load the icon, so the XML must be rewritten
' before any image is requested. GetRangeBitMapWPS copies a range as a picture and reads it back
' from the clipboard, trying several formats in turn.
Imports Microsoft.VisualBasic

Imports Microsoft.Office.Core

Imports Microsoft.Office.Tools
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.Office.Interop.Excel

Imports System.Collections.Generic

Imports System.Xml

Imports System.Drawing.Bitmap

Imports Microsoft.Office.Interop

Imports System.Drawing

Imports System.Windows.Forms

Imports Microsoft.Vbe.Interop

Namespace FormulaGuide
Public Class WpsHelper

    ''' <summary>
    ''' Shared map from ribbon control id to imageMso name; nothing here clears it, so rewriting the
    ''' same XML twice runs into duplicate keys.
    ''' </summary>
    Public Shared mDic As New Dictionary(Of String, String)()

    ''' <summary>
    ''' Parses the XML, converts imageMso on buttons, menus, toggle buttons and dynamic menus, then
    ''' serializes the result; because errors are suppressed, malformed XML loads nothing and no
    ''' node is converted.
    ''' </summary>
    Public Shared Function EditUI(xmlText As String)
        On Error Resume Next

        ' 修改xml 文档
        Dim doc As New XmlDocument()
        doc.LoadXml(xmlText)

        ' 按钮有几种，一种是普通，一种是菜单 ，一种是 toggleButton
        EditTargetItem(doc)


        Dim lst As XmlNodeList = doc.GetElementsByTagName("button")
        ReplaceXmlMso(lst)
        lst = doc.GetElementsByTagName("menu")
        ReplaceXmlMso(lst)

        lst = doc.GetElementsByTagName("toggleButton")
        ReplaceXmlMso(lst)

        lst = doc.GetElementsByTagName("dynamicMenu")
        ReplaceXmlMso(lst)


        ' Strips the undobtnns default namespace declaration from the serialized markup before
        ' returning it.
        Return doc.InnerXml.Replace("xmlns=""undobtnns""", "")
    End Function

    Private Shared Sub EditTargetItem(ByRef doc As XmlDocument)
        On Error Resume Next

        Dim id As String
        For Each node As XmlNode In doc.GetElementsByTagName("*")
            If node.Attributes("id") IsNot Nothing Then
                id = node.Attributes("id").Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' Scans every element in order and returns the first one whose id attribute equals id, or
    ''' Nothing when none matches.
    ''' </summary>
    Private Shared Function GetTagetID(ByRef doc As XmlDocument, id As String) As XmlNode
        On Error Resume Next

        Dim idValue As String
        For Each node As XmlNode In doc.GetElementsByTagName("*")
            If node.Attributes("id") IsNot Nothing Then
                idValue = node.Attributes("id").Value
                If idValue = id Then
                    Return node
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Each node with imageMso gets its id mapped to the icon name in mDic and the attribute
    ''' swapped for getImage="getMsoImage_act". A node without an id still loses imageMso, because
    ''' the failed id read is resumed, but it gets no mapping of its own.
    ''' </summary>
    Private Shared Sub ReplaceXmlMso(lst As XmlNodeList)
        On Error Resume Next

        Dim strId As String
        Dim imageMso As String
        Dim node As XmlElement
        For Each item As XmlNode In lst
            '是否有  imageMso 属性
            If (Not (item.Attributes("imageMso") Is Nothing)) Then
                imageMso = item.Attributes("imageMso").Value
                strId = item.Attributes("id").Value
                ' Add throws on a duplicate id and the error is resumed, so the first stored icon
                ' name stays and the attribute is still replaced below.
                mDic.Add(strId, imageMso)

                node = DirectCast(item, XmlElement)
                node.RemoveAttribute("imageMso")
                node.SetAttribute("getImage", "getMsoImage_act")
            End If
        Next
    End Sub


    ''' <summary>
    ''' Does the same conversion as ReplaceXmlMso, but over every element whatever its tag, and
    ''' returns the markup without removing any namespace.
    ''' </summary>
    Public Shared Function GetReplacedMsoXml(xmlTxt As String) As String
        On Error Resume Next

        Dim doc As New XmlDocument()
        doc.LoadXml(xmlTxt)

        Dim idStr, imageStr As String
        Dim element As XmlElement
        For Each node As XmlNode In doc.GetElementsByTagName("*")
            If node.Attributes("imageMso") IsNot Nothing Then
                imageStr = node.Attributes("imageMso").Value
                idStr = node.Attributes("id").Value
                mDic.Add(idStr, imageStr)

                element = DirectCast(node, XmlElement)
                element.RemoveAttribute("imageMso")
                element.SetAttribute("getImage", "getMsoImage_act")
            End If
        Next
        Return doc.InnerXml
    End Function

    ' 非必要情况下，请不要改变函数名 getMsoImage 否则，后果自负 
    Public Shared Function getMsoImage(control As IRibbonControl) As Bitmap
        On Error Resume Next

        ' Looks up the icon name recorded for this control id; an unknown id raises an error that
        ' is resumed, so Nothing is returned.
        Dim bmp As Bitmap = LoadExcelMsoImage(mDic(control.Id))
        Return bmp
    End Function

    Private Shared Function LoadExcelMsoImage(msoName As String) As Bitmap
        On Error Resume Next

        Dim bmp As Bitmap
        Dim mso As New OfficeMSO.MSO()
        ' Passes the icon name to OfficeMSO.MSO.getImage and casts the result to Bitmap; a failed
        ' call or cast leaves bmp as Nothing.
        bmp = CType(mso.getImage(msoName), Bitmap)

        Return bmp
    End Function


    '   由于在Sharepoint 共同编辑模式中 如果选中的单元格是合并格的时候，Selection.MergeArea.Cells(1,1)
    '   将会抛出此异常“mergedcell 所在的范围是共享工作簿范围的一部分，因此你不能修改此部分”
    '   所以需要写一个函数安全的执行此操作
    Public Shared Function IsFirstMergeCell(r As Range) As Boolean
        On Error Resume Next

        ' For an unmerged single cell, MergeArea is the cell itself, so the addresses match and
        ' the result is True. A multi-cell r, even a whole merge area such as $A$1:$B$2 against
        ' $A$1, never matches and gives False.
        If r.MergeArea.Cells(1, 1).Address = r.Address Then
            Return True
        Else
            Return False
        End If
    End Function
    '============================================================================================================================================================================================================

    Public Shared Function GetRangeBitMapWPS(tar As Range) As Bitmap
        ' Returns Nothing for a null range or on any exception; whatever was on the clipboard is
        ' replaced by the copy.
        Try
            If tar Is Nothing Then
                Return Nothing
            End If

            Dim bmp As Bitmap = Nothing
            ' 防止剪贴板中有对象引起CopyPicture失败.
            System.Windows.Forms.Clipboard.Clear()
            ' Copies with screen appearance (1) in picture format; the checks below read an
            ' enhanced metafile first, then PNG, then Bitmap, stopping at the first that gives an
            ' image.
            tar.CopyPicture(1, XlCopyPictureFormat.xlPicture)
            Dim ido As System.Windows.Forms.IDataObject = System.Windows.Forms.Clipboard.GetDataObject()
            If ido.GetDataPresent(System.Windows.Forms.DataFormats.EnhancedMetafile) Then ' 高分屏有可能取到空对象
                Dim mfile As System.Drawing.Imaging.Metafile = MetafileHelper.GetEnhMetafileOnClipboard(System.IntPtr.Zero)
                ' The Bitmap is drawn from the metafile, so the metafile can be disposed right
                ' after.
                bmp = New Bitmap(mfile)
                mfile.Dispose()
            End If

            If bmp IsNot Nothing Then
                Return bmp
            End If
            If ido.GetDataPresent("PNG") Then
                Dim obj = ido.GetData("PNG")
                bmp = DirectCast(Image.FromStream(obj), Bitmap)
            End If
            If bmp IsNot Nothing Then
                Return bmp
            End If

            If ido.GetDataPresent(System.Windows.Forms.DataFormats.Bitmap) Then
                Dim obj = ido.GetData(System.Windows.Forms.DataFormats.Bitmap)
                bmp = DirectCast(obj, Bitmap)
            End If

            Return bmp
        Catch ex As Exception
        End Try

        Return Nothing
    End Function


    ''' <summary>
    ''' Takes the Bitmap clipboard format first and a PNG stream second; returns Nothing when
    ''' neither is present or any step fails.
    ''' </summary>
    Public Shared Function GetBitmapFromClipBoardWPS() As Bitmap
        On Error Resume Next

        If Clipboard.GetDataObject().GetDataPresent(DataFormats.Bitmap) Then
            Return DirectCast(Clipboard.GetImage(), Bitmap)
        Else
            ' 解决PNG格式图片透明背景的问题
            If Clipboard.GetDataObject().GetDataPresent("PNG") Then
                Dim retObj = Clipboard.GetDataObject().GetData("PNG")

                ' 修正大家反映的BUG，此处不应该使用 Clipboard.GetImage()，否则程序即为死
                '///////////////////////////////////////////////////////////////////////////////////
                Dim tmpImage = Image.FromStream(TryCast(retObj, IO.Stream))
                Return DirectCast(tmpImage, Bitmap)
                '///////////////////////////////////////////////////////////////////////////////////
            End If
        End If
        Return Nothing
    End Function


End Class


End Namespace
