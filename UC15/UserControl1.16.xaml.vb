Imports System.Net.Mail
Imports System.Security
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media.Effects

Partial Public Class UserControl1
    Inherits UserControl

#Region "定义，电阻，电容，电感等"


#End Region

End Class
