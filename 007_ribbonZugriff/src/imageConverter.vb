''' <summary>
''' Hands an Image to Office as an OLE picture: AxHost's protected converter, made reachable.
''' </summary>
Friend Class imageConverter
    Inherits System.Windows.Forms.AxHost

    Private Sub New()
        MyBase.New(Nothing)
    End Sub

    Public Shared Shadows Function GetIPictureDispFromPicture(ByVal image As System.Drawing.Image) As stdole.IPictureDisp
        Return CType(AxHost.GetIPictureDispFromPicture(image), stdole.IPictureDisp)
    End Function
End Class
