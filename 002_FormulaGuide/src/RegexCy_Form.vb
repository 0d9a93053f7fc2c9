' Offers fifteen ready-made regular expressions: clicking any link label cy1 to cy15 writes its
' pattern into patt1, where it can still be edited. The confirm button sends patt1's text through
' TransfEvent and closes; the other button only closes. A caller must subscribe to TransfEvent
' before the click to receive the pattern.
Imports System
Imports System.Text.RegularExpressions
Namespace FormulaGuide
Public Class RegexCy_Form
    '声明vba事件
    Public Delegate Sub TransfDelegate(ByVal value As String)
    Public Event TransfEvent As TransfDelegate

    '常用正则表达式
    Private cy As String

    Private Sub RegexCy_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

    End Sub

    ''' <summary>
    ''' Starts at "" so any index outside 1 to 15 yields an empty pattern.
    ''' </summary>
    Private Function patt(ByVal index As Integer) As String
        patt = ""
        Select Case index
            Case 1
                patt = "-?[1-9]\d*"
            Case 2
                patt = "-?[1-9]\d*\.\d*|0\.\d*[1-9]\d*"
            Case 3
                patt = "[\u4e00-\u9fa5]"
            Case 4
                patt = "[^\x00-\xff]"
            Case 5
                ' The \1 backreference forces both separators to be the same character.
                patt = "\d{4}(\-|\/|.)\d{1,2}\1\d{1,2}"
            Case 6
                patt = "\s"
            Case 7
                patt = "\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*"
            Case 8
                patt = "(((http|https|ftp|file)://)|(www\.))[-A-Za-z0-9+&@#/%?=~_|!:,.;]+[-A-Za-z0-9+&@#/%=~_|]"
            Case 9
                patt = "((2(5[0-5]|[0-4]\d))|[0-1]?\d{1,2})(\.((2(5[0-5]|[0-4]\d))|[0-1]?\d{1,2})){3}"
            Case 10
                patt = "0?1[3|4|5|6|7|8|9][0-9]{9}"
            Case 11
                patt = "((\d{1,4}\-)?(0\d{2,3}\-))?(\d{7,8})"
            Case 12
                patt = "\d{17}[\d|x]|\d{15}"
            Case 13
                patt = "[1-9]([0-9]{4,11})"
            Case 14
                ' The negative lookahead rejects a six-digit run that has a seventh digit right
                ' after it.
                patt = "[1-9]\d{5}(?!\d)"
            Case 15
                patt = "[A-Za-z0-9_\-\u4e00-\u9fa5]+"
        End Select
    End Function

    Private Sub LinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cy1.LinkClicked, cy10.LinkClicked, cy11.LinkClicked, cy12.LinkClicked, cy13.LinkClicked, cy14.LinkClicked, cy15.LinkClicked, cy2.LinkClicked, cy3.LinkClicked, _
cy4.LinkClicked, cy5.LinkClicked, cy6.LinkClicked, cy7.LinkClicked, cy8.LinkClicked, cy9.LinkClicked
        Dim s As String = sender.name
        ' Strips every non-digit from the sender's name, so "cy12" becomes 12 and selects case 12.
        Dim i As Integer = CInt(Regex.Replace(s, "[^0-9]+", ""))
        patt1.Text = patt(i)
    End Sub

    Private Sub B_ENT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_ENT.Click
        ' Sends patt1's current text, including any manual edits.
        RaiseEvent TransfEvent(patt1.Text)
        Me.Close()
    End Sub

    Private Sub B_CLR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_CLR.Click
        ' Closes without raising TransfEvent, so no pattern is passed on.
        Me.Close()
    End Sub
End Class
End Namespace
