' Holds the state of a WPF user control, UserControl1, in four banks of fifty numbered fields plus
' three standalone fields. Each field is declared with Dim, so each is private to the class. The
' banks are ZDYap1–50 and ZDYap1_2–50_2 (String), ZDYmz1–50 (String) and ZDY_BO1–50 (Boolean).
' Entries with the same number are linked only by their suffix, not by an array or collection. The
' declarations carry no logic, so when and in what order the fields are filled depends entirely on
' the code that assigns them. The imports cover serial ports, OLE DB and SQL Server access, PLC
' communication, localization, printing and mail.
Imports System
Imports System.Windows
Imports System.Windows.Automation
Imports System.Windows.Controls
Imports System.IO.Ports
Imports System.Windows.Interop
Imports System.Windows.Threading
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
Imports System.Net.Mail
Imports System.Security
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media.Effects

Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl
    Implements IComponentConnector

    '==============================================  自定义 	====================================================

    Dim ZDYap1 As String    '标记aps
    ''' <summary>
    ''' Slot n here is tied to ZDYap n_2, ZDYmz n and ZDY_BO n by name only. Code that handles a
    ''' slot must name each of these fields explicitly, and adding a slot past 50 means adding a
    ''' declaration to every bank.
    ''' </summary>
    Dim ZDYap2 As String
    Dim ZDYap3 As String
    Dim ZDYap4 As String
    Dim ZDYap5 As String
    Dim ZDYap6 As String
    Dim ZDYap7 As String
    Dim ZDYap8 As String
    Dim ZDYap9 As String
    Dim ZDYap10 As String
    Dim ZDYap11 As String
    Dim ZDYap12 As String
    Dim ZDYap13 As String
    Dim ZDYap14 As String
    Dim ZDYap15 As String
    Dim ZDYap16 As String
    Dim ZDYap17 As String
    Dim ZDYap18 As String
    Dim ZDYap19 As String
    Dim ZDYap20 As String
    Dim ZDYap21 As String
    Dim ZDYap22 As String
    Dim ZDYap23 As String
    Dim ZDYap24 As String
    Dim ZDYap25 As String
    Dim ZDYap26 As String
    Dim ZDYap27 As String
    Dim ZDYap28 As String
    Dim ZDYap29 As String
    Dim ZDYap30 As String
    Dim ZDYap31 As String
    Dim ZDYap32 As String
    Dim ZDYap33 As String
    Dim ZDYap34 As String
    Dim ZDYap35 As String
    Dim ZDYap36 As String
    Dim ZDYap37 As String
    Dim ZDYap38 As String
    Dim ZDYap39 As String
    Dim ZDYap40 As String
    Dim ZDYap41 As String
    Dim ZDYap42 As String
    Dim ZDYap43 As String
    Dim ZDYap44 As String
    Dim ZDYap45 As String
    Dim ZDYap46 As String
    Dim ZDYap47 As String
    Dim ZDYap48 As String
    Dim ZDYap49 As String
    ''' <summary>
    ''' Last entry of the first bank. Until assigned, every String field in these banks holds
    ''' Nothing, so code that compares or calls string methods on a slot must allow for that.
    ''' </summary>
    Dim ZDYap50 As String

    ''' <summary>
    ''' Second String bank, numbered 1 to 50 like ZDYap and told apart only by the _2 suffix. Entry
    ''' n here belongs with ZDYap n.
    ''' </summary>
    Dim ZDYap1_2 As String
    Dim ZDYap2_2 As String
    Dim ZDYap3_2 As String
    Dim ZDYap4_2 As String
    Dim ZDYap5_2 As String
    Dim ZDYap6_2 As String
    Dim ZDYap7_2 As String
    Dim ZDYap8_2 As String
    Dim ZDYap9_2 As String
    Dim ZDYap10_2 As String
    Dim ZDYap11_2 As String
    Dim ZDYap12_2 As String
    Dim ZDYap13_2 As String
    Dim ZDYap14_2 As String
    Dim ZDYap15_2 As String
    Dim ZDYap16_2 As String
    Dim ZDYap17_2 As String
    Dim ZDYap18_2 As String
    Dim ZDYap19_2 As String
    Dim ZDYap20_2 As String
    Dim ZDYap21_2 As String
    Dim ZDYap22_2 As String
    Dim ZDYap23_2 As String
    Dim ZDYap24_2 As String
    Dim ZDYap25_2 As String
    Dim ZDYap26_2 As String
    Dim ZDYap27_2 As String
    Dim ZDYap28_2 As String
    Dim ZDYap29_2 As String
    Dim ZDYap30_2 As String
    Dim ZDYap31_2 As String
    Dim ZDYap32_2 As String
    Dim ZDYap33_2 As String
    Dim ZDYap34_2 As String
    Dim ZDYap35_2 As String
    Dim ZDYap36_2 As String
    Dim ZDYap37_2 As String
    Dim ZDYap38_2 As String
    Dim ZDYap39_2 As String
    Dim ZDYap40_2 As String
    Dim ZDYap41_2 As String
    Dim ZDYap42_2 As String
    Dim ZDYap43_2 As String
    Dim ZDYap44_2 As String
    Dim ZDYap45_2 As String
    Dim ZDYap46_2 As String
    Dim ZDYap47_2 As String
    Dim ZDYap48_2 As String
    Dim ZDYap49_2 As String
    ''' <summary>
    ''' Closes the _2 bank at 50, which keeps its count equal to the other three banks.
    ''' </summary>
    Dim ZDYap50_2 As String

    ''' <summary>
    ''' Third String bank, using the same 1–50 numbering as the two banks above it. Like those, an
    ''' entry stays Nothing until code assigns it.
    ''' </summary>
    Dim ZDYmz1 As String    '  名字aps
    Dim ZDYmz2 As String
    Dim ZDYmz3 As String
    Dim ZDYmz4 As String
    Dim ZDYmz5 As String
    Dim ZDYmz6 As String
    Dim ZDYmz7 As String
    Dim ZDYmz8 As String
    Dim ZDYmz9 As String
    Dim ZDYmz10 As String
    Dim ZDYmz11 As String
    Dim ZDYmz12 As String
    Dim ZDYmz13 As String
    Dim ZDYmz14 As String
    Dim ZDYmz15 As String
    Dim ZDYmz16 As String
    Dim ZDYmz17 As String
    Dim ZDYmz18 As String
    Dim ZDYmz19 As String
    Dim ZDYmz20 As String
    Dim ZDYmz21 As String
    Dim ZDYmz22 As String
    Dim ZDYmz23 As String
    Dim ZDYmz24 As String
    Dim ZDYmz25 As String
    Dim ZDYmz26 As String
    Dim ZDYmz27 As String
    Dim ZDYmz28 As String
    Dim ZDYmz29 As String
    Dim ZDYmz30 As String
    Dim ZDYmz31 As String
    Dim ZDYmz32 As String
    Dim ZDYmz33 As String
    Dim ZDYmz34 As String
    Dim ZDYmz35 As String
    Dim ZDYmz36 As String
    Dim ZDYmz37 As String
    Dim ZDYmz38 As String
    Dim ZDYmz39 As String
    Dim ZDYmz40 As String
    Dim ZDYmz41 As String
    Dim ZDYmz42 As String
    Dim ZDYmz43 As String
    Dim ZDYmz44 As String
    Dim ZDYmz45 As String
    Dim ZDYmz46 As String
    Dim ZDYmz47 As String
    Dim ZDYmz48 As String
    Dim ZDYmz49 As String
    Dim ZDYmz50 As String

    ''' <summary>
    ''' Boolean bank whose entries start as False when the control is constructed, so a slot reads
    ''' as unset until code changes it. Its numbering matches the three String banks.
    ''' </summary>
    Dim ZDY_BO1 As Boolean  '标记aps bool
    Dim ZDY_BO2 As Boolean
    Dim ZDY_BO3 As Boolean
    Dim ZDY_BO4 As Boolean
    Dim ZDY_BO5 As Boolean
    Dim ZDY_BO6 As Boolean
    Dim ZDY_BO7 As Boolean
    Dim ZDY_BO8 As Boolean
    Dim ZDY_BO9 As Boolean
    Dim ZDY_BO10 As Boolean
    Dim ZDY_BO11 As Boolean
    Dim ZDY_BO12 As Boolean
    Dim ZDY_BO13 As Boolean
    Dim ZDY_BO14 As Boolean
    Dim ZDY_BO15 As Boolean
    Dim ZDY_BO16 As Boolean
    Dim ZDY_BO17 As Boolean
    Dim ZDY_BO18 As Boolean
    Dim ZDY_BO19 As Boolean
    Dim ZDY_BO20 As Boolean
    Dim ZDY_BO21 As Boolean
    Dim ZDY_BO22 As Boolean
    Dim ZDY_BO23 As Boolean
    Dim ZDY_BO24 As Boolean
    Dim ZDY_BO25 As Boolean
    Dim ZDY_BO26 As Boolean
    Dim ZDY_BO27 As Boolean
    Dim ZDY_BO28 As Boolean
    Dim ZDY_BO29 As Boolean
    Dim ZDY_BO30 As Boolean
    Dim ZDY_BO31 As Boolean
    Dim ZDY_BO32 As Boolean
    Dim ZDY_BO33 As Boolean
    Dim ZDY_BO34 As Boolean
    Dim ZDY_BO35 As Boolean
    Dim ZDY_BO36 As Boolean
    Dim ZDY_BO37 As Boolean
    Dim ZDY_BO38 As Boolean
    Dim ZDY_BO39 As Boolean
    Dim ZDY_BO40 As Boolean
    Dim ZDY_BO41 As Boolean
    Dim ZDY_BO42 As Boolean
    Dim ZDY_BO43 As Boolean
    Dim ZDY_BO44 As Boolean
    Dim ZDY_BO45 As Boolean
    Dim ZDY_BO46 As Boolean
    Dim ZDY_BO47 As Boolean
    Dim ZDY_BO48 As Boolean
    Dim ZDY_BO49 As Boolean
    ''' <summary>
    ''' Fiftieth flag, the upper bound shared by all four banks.
    ''' </summary>
    Dim ZDY_BO50 As Boolean


    ''' <summary>
    ''' Standalone String outside the numbered banks. Like the bank fields, it starts as Nothing.
    ''' </summary>
    Dim ZDY_ZDYZ1 As String  ' 自定义choose 1
    ''' <summary>
    ''' Second standalone String. It belongs to no numbered bank and is addressed only by this name.
    ''' </summary>
    Dim ZDY_ZDYap As String '自定义choose aps
    ''' <summary>
    ''' Standalone Boolean, False at construction, kept separate from the ZDY_BO flags.
    ''' </summary>
    Dim Bo_ZDY As Boolean

#Region "定义，电阻，电容，电感等"


#End Region

End Class
