Imports System
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Derives from AxHost only to reach the protected GetIPictureFromPicture converter.
''' </summary>
Public Class ConvertImage
    Inherits AxHost

    Sub New()
        MyBase.New("59EE46BA-677D-4d20-BF10-8D8067CB8B32")
    End Sub


    Public Shared Function Convert(ByVal Image As Image) As stdole.IPictureDisp
        Return CType(AxHost.GetIPictureFromPicture(Image), stdole.IPictureDisp)
    End Function
End Class
