Imports System.Windows.Threading
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.Threading.Thread
Imports WPFLocalizeExtension.Engine
Imports WPFLocalizeExtension.Providers
Imports System.Resources

Imports Microsoft.Win32
Imports S7.Net
Imports S7.Net.Types
Imports System.Windows.Markup
Imports System.Windows.Media.Animation
Imports UC15.SqlSugar
Imports System.Drawing.Printing
Imports HslCommunication.Profinet.Siemens
Imports System.Windows.Threading.DispatcherTimer


Partial Public Class UserControl1
    Inherits UserControl
    Implements IComponentConnector


End Class
