Imports System.IO.Ports
Imports System.Windows.Interop

Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

End Class
