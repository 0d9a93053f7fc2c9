' Converts between System.Drawing images and COM IPictureDisp pictures by subclassing AxHost,
' whose protected shared conversion helpers are reachable only from a derived class.
Imports stdole

Namespace FormulaGuide
Public Class IPictureDispConver
    Inherits System.Windows.Forms.AxHost

    Public Sub New()
        MyBase.New("")
    End Sub

    Public Shared Function ImageToPictureDisp(ByVal image As System.Drawing.Image) As IPictureDisp
        Return CType(System.Windows.Forms.AxHost.GetIPictureDispFromPicture(image), IPictureDisp)
    End Function

    Public Shared Function PictureDispToImage(ByVal pictureDisp As IPictureDisp) As System.Drawing.Image
        Return System.Windows.Forms.AxHost.GetPictureFromIPicture(pictureDisp)
    End Function
End Class
End Namespace
