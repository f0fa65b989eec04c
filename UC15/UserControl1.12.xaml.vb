Imports System
Imports System.Windows
Imports System.Windows.Automation
Imports System.Windows.Controls

Partial Public Class UserControl1

    Inherits System.Windows.Controls.UserControl

End Class
