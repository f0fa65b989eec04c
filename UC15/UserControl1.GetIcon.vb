Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows
Imports System.Windows.Media.Imaging

Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl


    Function GetIcon(ByVal fileName As String) As System.Windows.Media.ImageSource
        ' A missing file throws FileNotFoundException, which reaches the caller unhandled.
        ' The bitmap holds its own copy of the pixels, so the icon and its handle are released
        ' once it is made.
        Using icon As System.Drawing.Icon = System.Drawing.Icon.ExtractAssociatedIcon(fileName)
            ' The source rectangle spans the whole icon, so the image keeps its native size.
            Return System.Windows.Interop.Imaging.CreateBitmapSourceFromHIcon(icon.Handle, New Int32Rect(0, 0, icon.Width, icon.Height), BitmapSizeOptions.FromEmptyOptions())
        End Using

    End Function


End Class
