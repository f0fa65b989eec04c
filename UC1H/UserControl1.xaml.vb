' Computes the upper and lower limit deviations of a hole or shaft tolerance code, such as H7 or
' g6, for a nominal size typed into TB1H, using three XML tables loaded from the Data folder at
' start: tolerance values by size and grade, hole values and shaft values. Two modes share one
' calculation, and Bo_Ph chooses between them. When Bo_Ph is False, the code typed in TB1H_DM is
' read and the result goes to TBK1H_ES0/TBK1H_EI0. When Bo_Ph is True, Su1 runs once per combo
' box, with BoDM1dm2 choosing the box, and fills TBK1H_ES1/EI1 for the hole and TBK1H_es2/ei2 for
' the shaft. Su1 finds IT and the code's row, then calls a lookup (SuK1, SuZ1, SuDELTA) that
' leaves a value in a shared field, using 10000 for failure. A formula routine then turns that
' value into display text through SuKJG or SuZJG. Combo box changes go through zero-interval
' DispatcherTimers, whose ticks refill the partner list and recompute both passes.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Input
Imports System.Xml
Imports System.Windows.Threading
Imports System.Text.RegularExpressions

Partial Public Class UserControl1
    ''' <summary>
    ''' Chooses which combo box Su1 reads in fit mode: False for CB1H_DM1 (hole pass), True for
    ''' CB1H_dm2 (shaft pass). It also chooses which output pair the formula routines re-layout.
    ''' Every routine that sets it to True sets it back to False, so it rests at False between
    ''' events.
    ''' </summary>
    Dim BoDM1dm2 As Boolean
    ''' <summary>
    ''' ShoSrIT is the grade number parsed from the active code, for example 7 for H7. ShoB is the
    ''' grade read from a column name of the tolerance table while Su1 searches for the matching
    ''' column.
    ''' </summary>
    Dim ShoSrIT, ShoB As Int16
    ''' <summary>
    ''' Letter part of the active code, for example "H" for H7. Before SuK1 or SuZ1 runs, Su1 may
    ''' replace it with the exact column name the hole or shaft table uses.
    ''' </summary>
    Dim StrSrDM As String
    ''' <summary>
    ''' Column name most recently read by SuK1 or SuZ1 during its scan.
    ''' </summary>
    Dim StrKuDM As String
    ''' <summary>
    ''' Full text of the active code. It is compared with the stored letters plus the grade digits
    ''' to decide between hole and shaft.
    ''' </summary>
    Dim StrSrDmIT As String
    ''' <summary>
    ''' Si1 is the nominal size read from TB1H. Si_IT0 and Si_IT1 are the lower and upper bounds of
    ''' the size row being examined. SiKEi_ES1 and SiZes_ei1 receive the value found by SuK1 and
    ''' SuZ1, or 10000 when that lookup failed.
    ''' </summary>
    Dim Si1, Si_IT0, Si_IT1, SiKEi_ES1, SiZes_ei1 As Single
    ''' <summary>
    ''' Tolerance value for the current size row and grade, set by Su1 and read by every formula
    ''' routine. Like the table values, it is divided by 1000 only when results are formed.
    ''' </summary>
    Dim IT As Single
    ''' <summary>
    ''' Full paths of the three table files, fixed in UserControl_Loaded.
    ''' </summary>
    Dim strPath_IT As String
    Dim strPath_K1 As String
    Dim strPath_Z1 As String
    ''' <summary>
    ''' Parsed once at load and only read afterwards. Lookups walk the root's children by position
    ''' as rows, and each row's children by position or by element name, so the layout of the XML is
    ''' part of the code's contract.
    ''' </summary>
    Dim XmlDoc_IT As XmlDocument
    Dim XmlDoc_K1 As XmlDocument
    Dim XmlDoc_Z1 As XmlDocument
    Dim XMl_RootNode_IT As XmlElement
    Dim XMl_RootNode_K1 As XmlElement
    Dim XMl_RootNode_Z1 As XmlElement
    ''' <summary>
    ''' Becomes True only after all three tables load and both lists are filled. The selection and
    ''' text handlers do nothing until then, which also ignores any SelectionChanged raised while
    ''' Loaded sets the default texts.
    ''' </summary>
    Dim BoUCQ As Boolean

    ''' <summary>
    ''' Zero-interval timer that defers CB1H_DM1 changes to dispatcherTimer_Tick. Its Tick handler
    ''' is attached on each change and detached at the end of the tick.
    ''' </summary>
    Dim KDM_T As New DispatcherTimer
    ''' <summary>
    ''' Same deferral for CB1H_dm2 changes, handled by ZDM_Tick.
    ''' </summary>
    Dim ZDM_T As New DispatcherTimer
    ''' <summary>
    ''' Mode flag. True means the fit pair from the two combo boxes is used, with results in the
    ''' ES1/EI1 and es2/ei2 blocks. False means the code typed in TB1H_DM is used, with results in
    ''' TBK1H_ES0/EI0. It also decides which of the panels Bod1H_Ph and Bod1H_DM stays fully opaque
    ''' when the pointer leaves.
    ''' </summary>
    Dim Bo_Ph As Boolean
    ''' <summary>
    ''' Value that SuDELTA finds in the hole table for the current size and grade, added to the hole
    ''' value by SuKES_D. 10000 marks that no entry was found.
    ''' </summary>
    Dim SiDELTA As Single
    ''' <summary>
    ''' Upper and lower results, already divided by 1000, passed from the formula routines to SuKJG
    ''' or SuZJG for display.
    ''' </summary>
    Dim SiJG_ES1, SiJG_EI1 As Single
    ''' <summary>
    ''' Loads the three tables, fills the starting fit lists (holes H6 to H12 and the shafts offered
    ''' with H7), enables the handlers and runs a first calculation. Any failure inside the Try
    ''' skips the remaining steps, leaves BoUCQ False and shows the load error text.
    ''' </summary>
    Private Sub UserControl_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        '初始读取文件
        Try
            ' XML 文件路径
            strPath_IT = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & "\Data\标准公差数值.xml"
            ' These paths are built from the executable's folder, so the Data folder must sit
            ' beside the program, whatever directory it is started from.
            strPath_K1 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & "\Data\孔的基本偏差数值.xml"
            strPath_Z1 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & "\Data\轴的基本偏差数值.xml"
            XmlDoc_IT = New XmlDocument()
            ' XmlDocument.Load throws on a missing or malformed file. The Catch then reports it,
            ' and with BoUCQ still False later edits and selections do nothing.
            XmlDoc_IT.Load(strPath_IT)
            XMl_RootNode_IT = XmlDoc_IT.DocumentElement
            XmlDoc_K1 = New XmlDocument()
            XmlDoc_K1.Load(strPath_K1)
            XMl_RootNode_K1 = XmlDoc_K1.DocumentElement
            XmlDoc_Z1 = New XmlDocument()
            XmlDoc_Z1.Load(strPath_Z1)
            XMl_RootNode_Z1 = XmlDoc_Z1.DocumentElement
            '添加下拉列表DM1
            Dim cmbx1H As ComboBoxItem
            ' Cleared before filling, so the list cannot hold duplicates if Loaded runs again.
            CB1H_DM1.Items.Clear()
            For c As Integer = 6 To 12 Step 1
                cmbx1H = New ComboBoxItem
                CB1H_DM1.Items.Add(cmbx1H)
                cmbx1H.Content = "H" & c
            Next
            ' Setting Text selects the matching item, making H7 the starting hole.
            CB1H_DM1.Text = "H7"
            '添加下拉列表DM2
            CB1H_dm2.Items.Clear()
            ' This is the same list dispatcherTimer_Tick builds for H7, so the starting pair H7/g6
            ' agrees with later refills.
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "f6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "g6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "h6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "js6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "k6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "m6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "n6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "p6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "r6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "s6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "t6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "u6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "v6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "x6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "y6"
            cmbx1H = New ComboBoxItem
            CB1H_dm2.Items.Add(cmbx1H)
            cmbx1H.Content = "z6"
            CB1H_dm2.Text = "g6"
            ' Set last, so only a fully initialised control reacts to events.
            BoUCQ = True
        Catch ex As Exception
            '修改提示语
            TBK1H_MS.Text = "读取数据错误，请确保程序完整。"
        End Try
        ' Runs outside the Try, even when loading failed. Bo_Ph is still False here, so it reads
        ' TB1H_DM, and errors inside it end in Su1's own Catch.
        Su1()
    End Sub
    ''' <summary>
    ''' Runs once per queued CB1H_DM1 change. In hole-basis mode it replaces the shaft list with the
    ''' shafts offered for the chosen H grade and picks a default. It then recomputes both the hole
    ''' and the shaft of the pair.
    ''' </summary>
    Public Sub dispatcherTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Stopped first, because a zero-interval timer keeps ticking until it is stopped.
        KDM_T.Stop()
        ' With the shaft radio checked, the lists are left alone and only the recalculation below
        ' runs.
        If Ra1H_K.IsChecked Then
            Dim Cbx As ComboBoxItem
            ' Each H grade maps to its own shaft list and default: H6 to g5, H7 to g6, H8 to f7,
            ' and H9 to H12 to the h of the same grade. A hole text outside H6 to H12 leaves the
            ' shaft list unchanged.
            If CB1H_DM1.Text = "H6" Then
                CB1H_dm2.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "f5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "g5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "h5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "js5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "k5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "m5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "n5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "p5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "r5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "s5"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "t5"
                CB1H_dm2.Text = "g5"
            ElseIf CB1H_DM1.Text = "H7" Then
                CB1H_dm2.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "f6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "g6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "h6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "js6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "k6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "m6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "n6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "p6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "r6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "s6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "t6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "u6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "v6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "x6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "y6"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "z6"
                CB1H_dm2.Text = "g6"
            ElseIf CB1H_DM1.Text = "H8" Then
                CB1H_dm2.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "d8"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "e7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "e8"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "f7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "f8"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "g7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "h7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "h8"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "js7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "k7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "m7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "n7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "p7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "r7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "s7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "t7"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "u7"
                CB1H_dm2.Text = "f7"
            ElseIf CB1H_DM1.Text = "H9" Then
                CB1H_dm2.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "c9"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "e9"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "f9"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "h9"
                CB1H_dm2.Text = "h9"
            ElseIf CB1H_DM1.Text = "H10" Then
                CB1H_dm2.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "c10"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "d10"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "h10"
                CB1H_dm2.Text = "h10"
            ElseIf CB1H_DM1.Text = "H11" Then
                CB1H_dm2.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "a11"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "b11"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "c11"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "d11"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "h11"
                CB1H_dm2.Text = "h11"
            ElseIf CB1H_DM1.Text = "H12" Then
                CB1H_dm2.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "b12"
                Cbx = New ComboBoxItem
                CB1H_dm2.Items.Add(Cbx)
                Cbx.Content = "h12"
                CB1H_dm2.Text = "h12"
            End If
        Else
        End If
        '开始运算
        Su1()
        ' The call just above is the hole pass, since BoDM1dm2 rests at False. This second pass
        ' reads CB1H_dm2, and the flag is then reset so the next event starts from the hole pass
        ' again.
        BoDM1dm2 = True
        Su1()
        BoDM1dm2 = False
        ' Each CB1H_DM1 change adds one handler and each tick removes one, so repeated changes do
        ' not stack extra calls onto later ticks.
        RemoveHandler KDM_T.Tick, AddressOf dispatcherTimer_Tick  ' 取消订阅
        ''开始运算结束
    End Sub
    '开始取Z候变更触发的数值
    Public Sub ZDM_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Counterpart of dispatcherTimer_Tick for CB1H_dm2 changes: the timer is stopped at once,
        ' and in shaft-basis mode the hole list is rebuilt for the chosen h grade.
        ZDM_T.Stop()
        ' With the hole radio checked, the hole list is kept and only the recalculation runs.
        If Ra1H_Z.IsChecked Then
            Dim Cbx As ComboBoxItem
            ' h5 and h6 offer holes one grade coarser (default H6, H7), h7 and h8 both default to
            ' H8, and h9 to h12 default to the H of the same grade. Other shaft texts leave the
            ' hole list unchanged.
            If CB1H_dm2.Text = "h5" Then
                CB1H_DM1.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "F6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "G6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "H6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "JS6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "K6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "M6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "N6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "P6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "R6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "S6"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "T6"
                CB1H_DM1.Text = "H6"
            ElseIf CB1H_dm2.Text = "h6" Then
                CB1H_DM1.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "F7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "G7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "H7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "JS7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "K7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "M7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "N7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "P7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "R7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "S7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "T7"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "U7"
                CB1H_DM1.Text = "H7"
            ElseIf CB1H_dm2.Text = "h7" Then
                CB1H_DM1.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "E8"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "F8"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "H8"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "JS8"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "K8"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "M8"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "N8"
                CB1H_DM1.Text = "H8"
            ElseIf CB1H_dm2.Text = "h8" Then
                CB1H_DM1.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "D8"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "E8"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "F8"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "H8"
                CB1H_DM1.Text = "H8"
            ElseIf CB1H_dm2.Text = "h9" Then
                CB1H_DM1.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "D9"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "E9"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "F9"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "H9"
                CB1H_DM1.Text = "H9"
            ElseIf CB1H_dm2.Text = "h10" Then
                CB1H_DM1.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "D10"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "H10"
                CB1H_DM1.Text = "H10"
            ElseIf CB1H_dm2.Text = "h11" Then
                CB1H_DM1.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "A11"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "B11"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "C11"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "D11"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "H11"
                CB1H_DM1.Text = "H11"
            ElseIf CB1H_dm2.Text = "h12" Then
                CB1H_DM1.Items.Clear()
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "B12"
                Cbx = New ComboBoxItem
                CB1H_DM1.Items.Add(Cbx)
                Cbx.Content = "H12"
                CB1H_DM1.Text = "H12"
            End If
        Else
        End If
        '开始运算
        BoDM1dm2 = True
        ' Here the shaft pass runs before the hole pass, the reverse of dispatcherTimer_Tick.
        ' BoDM1dm2 again ends at False.
        Su1()
        BoDM1dm2 = False
        Su1()
        ''开始运算结束
        RemoveHandler ZDM_T.Tick, AddressOf ZDM_Tick  ' 取消订阅
    End Sub


    Private Sub CB1H_DM1_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles CB1H_DM1.SelectionChanged
        ' Ignored until loading has finished. Afterwards, the Tick handler is attached, the
        ' interval set to zero and the timer started, so the work runs after this event returns
        ' and CB1H_DM1.Text already shows the new item.
        If BoUCQ Then
            ' Picking from either list switches to fit mode and dims the typed-code panel.
            Bo_Ph = True
            Bod1H_DM.Opacity = 0.25
            ' 设置事件处理程序来捕获Tick事件
            AddHandler KDM_T.Tick, AddressOf dispatcherTimer_Tick
            ' 设置间隔为零
            KDM_T.Interval = TimeSpan.Zero
            ' 开始计数器
            KDM_T.Start()
        End If
    End Sub
    ''' <summary>
    ''' Same deferral for the shaft list, handled by ZDM_Tick.
    ''' </summary>
    Private Sub CB1H_dm2_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles CB1H_dm2.SelectionChanged
        If BoUCQ Then
            Bo_Ph = True
            Bod1H_DM.Opacity = 0.25
            ' 设置事件处理程序来捕获Tick事件
            AddHandler ZDM_T.Tick, AddressOf ZDM_Tick

            ' 设置间隔为零
            ZDM_T.Interval = TimeSpan.Zero
            ' 开始计数器
            ZDM_T.Start()
        End If
    End Sub

    '中间变化触发的动作
    Private Sub TB1H_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB1H.TextChanged
        ' Size edits recompute whatever mode is active: one pass in typed mode, or in fit mode the
        ' hole pass (BoDM1dm2 False) followed by the shaft pass.
        TB1H.Foreground = New SolidColorBrush(Colors.Black)
        If BoUCQ Then
            Su1()  '文本发生改变时，可以输入新的内容。
            If Bo_Ph Then
                BoDM1dm2 = True
                Su1()
                BoDM1dm2 = False
            End If
        End If
    End Sub
    '代码变化触发的动作
    Private Sub TB1H_DM_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB1H_DM.TextChanged
        ' Typing a code switches to typed mode, clears the previous message and recomputes from
        ' TB1H_DM.
        If BoUCQ Then
            TB1H_DM.Foreground = New SolidColorBrush(Colors.Black)
            Bo_Ph = False
            TBK1H_MS.Text = ""
            Su1()  '文本发生改变时，可以输入新的内容。
        End If
    End Sub
    '选择孔
    Private Sub Ra1H_K_Click(sender As Object, e As RoutedEventArgs) Handles Ra1H_K.Click
        '自动聚焦下一个控件。
        CB1H_DM1.Focus()
        ' Hole basis: the hole list goes back to H6 to H12 with H7 selected. Clearing and
        ' reselecting raises SelectionChanged, which queues dispatcherTimer_Tick to rebuild the
        ' shaft list.
        Bod1H_DM.Opacity = 0.25
        CB1H_DM1.Items.Clear()
        Dim Cbx As ComboBoxItem
        For c As Integer = 6 To 12 Step 1
            Cbx = New ComboBoxItem
            CB1H_DM1.Items.Add(Cbx)
            Cbx.Content = "H" & c
        Next
        CB1H_DM1.Text = "H7"

        ' Fit mode is forced here, so the queued recalculation writes the pair outputs.
        Bo_Ph = True
    End Sub

    '选择轴
    Private Sub Ra1H_Z_Click(sender As Object, e As RoutedEventArgs) Handles Ra1H_Z.Click
        '自动聚焦下一个控件。
        CB1H_DM1.Focus()
        ' Shaft basis: the shaft list becomes h5 to h12 with h6 selected, and the resulting
        ' CB1H_dm2 change lets ZDM_Tick fill the matching hole list.
        Bod1H_DM.Opacity = 0.25
        CB1H_dm2.Items.Clear()
        Dim Cbx As ComboBoxItem
        ' h5 to h12 are exactly the grades ZDM_Tick knows how to pair.
        For c As Integer = 5 To 12 Step 1
            Cbx = New ComboBoxItem
            CB1H_dm2.Items.Add(Cbx)
            Cbx.Content = "h" & c
        Next
        CB1H_dm2.Text = "h6"
        Bo_Ph = True
    End Sub

    ''' <summary>
    ''' Central calculation for one code. It validates the size and the code, finds the grade column
    ''' and the code's row in the tolerance table, and reads IT for the size row. It then routes the
    ''' code to the lookup and formula routines that fill the output blocks. Which code it reads
    ''' depends on Bo_Ph and BoDM1dm2, so callers set those flags first. Each failure leaves a
    ''' message in TBK1H_MS and ends the call.
    ''' </summary>
    Sub Su1()
        Dim StrIT, StrITNo As String
        ' Start positions in the tolerance table. Rows 0 to 20 hold size ranges, with bounds in
        ' children 1 and 2. Code rows are searched from row 21 (ShoCt0, ShoCt3), 35 (ShoCt5) and
        ' 37 (ShoCt4). Grade columns are searched from child 3 (ShoCt1, ShoCt2).
        Dim ShoCt0 As Int16 = 21
        Dim ShoCt1 As Int16 = 3
        Dim ShoCt2 As Int16 = 3
        Dim ShoCt3 As Int16 = 21
        Dim ShoCt4 As Int16 = 37
        Dim ShoCt5 As Int16 = 35
        TB1H_DM.Foreground = New SolidColorBrush(Colors.Black)
        TB1H.Foreground = New SolidColorBrush(Colors.Black)
        ' StrIT is a String, so this stores the text "1". It is replaced while the code rows are
        ' searched.
        StrIT = 1
        ' Cleared so a value from an earlier call cannot leak into this one.
        SiKEi_ES1 = 0
        Try
            ' Val reads the leading number and gives 0 when there is none ("12ab" gives 12, "ab"
            ' gives 0). The IsNumeric test below is still needed to reject trailing characters.
            Si1 = Val(TB1H.Text)  '无数字是0，有数字无效显示空
            ' In fit mode, BoDM1dm2 picks the hole box (False) or the shaft box (True). In typed
            ' mode, the code comes from TB1H_DM.
            If Bo_Ph = True Then
                If BoDM1dm2 = False Then
                    StrSrDM = GetString(CB1H_DM1.Text)
                    ' GetNumbers returns text, converted here to Int16: "H7" gives 7. A remainder
                    ' that is not a number throws, and the Catch ends the call.
                    ShoSrIT = GetNumbers(CB1H_DM1.Text)
                    StrSrDmIT = CB1H_DM1.Text
                Else
                    StrSrDM = GetString(CB1H_dm2.Text)
                    ShoSrIT = GetNumbers(CB1H_dm2.Text)
                    StrSrDmIT = CB1H_dm2.Text
                End If
            Else
                StrSrDM = GetString(TB1H_DM.Text)
                ShoSrIT = GetNumbers(TB1H_DM.Text)
                StrSrDmIT = TB1H_DM.Text
            End If
            Dim BoNum0 As Boolean
            '应当确保输入值有效，否则跳出。
            If Si1 > 0 And Si1 <= 3150 And IsNumeric(TB1H.Text) And TB1H.Text <> "" Then
                TB1H.Foreground = New SolidColorBrush(Colors.Black)
                BoNum0 = True
            Else
                BoNum0 = False
                TBK1H_ES0.Text = ""
                TBK1H_EI0.Text = ""
                TBK1H_ES1.Text = ""
                TBK1H_EI1.Text = ""
                TBK1H_es2.Text = ""
                TBK1H_ei2.Text = ""
                TB1H.Foreground = New SolidColorBrush(Colors.Red)
                TBK1H_MS.Text = "请输入有效数字，并且在 0-3150 范围内"
                Exit Sub
            End If
            If StrSrDmIT = "" Then
                TBK1H_ES0.Text = ""
                TBK1H_EI0.Text = ""
                TBK1H_MS.Text = "请输入代码及IT，如：H7 "
                Exit Sub
            Else
            End If

            Dim BoIU10 As Boolean
            ' The grade must lie from 0 to 18, and the letters must be all upper case (hole) or
            ' all lower case (shaft). "Js7" fails because it equals neither "JS" nor "js".
            If ShoSrIT >= 0 And ShoSrIT <= 18 And (StrSrDM = StrSrDM.ToUpper Or StrSrDM = StrSrDM.ToLower) Then
                TB1H_DM.Foreground = New SolidColorBrush(Colors.Black)
                BoIU10 = True
            Else
                BoIU10 = False
                TBK1H_ES0.Text = ""
                TBK1H_EI0.Text = ""
                TB1H_DM.Foreground = New SolidColorBrush(Colors.Red)
                TBK1H_MS.Text = "请输入IT在 0-18 范围值，大写为孔，小写为轴"
                Exit Sub
            End If
            Dim BoDM_IT, BoSrDm As Boolean
            '取IT
            For ShoCt1b As Integer = 0 To 17
                ' Searches row 0 from child 3 onward for a column name whose digits equal the
                ' grade. On a match, ShoCt2 stays on that column, and its digits are read again
                ' after the size search.
                StrITNo = GetNumbers(XMl_RootNode_IT.ChildNodes(0).ChildNodes(ShoCt2).Name)
                If StrITNo = ShoSrIT Then
                    BoDM_IT = True
                    TBK1H_MS.Text = ""
                    Exit For
                Else
                    BoDM_IT = False
                    TBK1H_ES0.Text = ""
                    TBK1H_EI0.Text = ""
                    TBK1H_MS.Text = "IT级级输入错误！"
                End If
                ShoCt2 += 1
            Next
            '取代码分段
            For ShoCt2a As Integer = 0 To 27
                ' Searches up to 28 code rows from row 21 for the letter part in child 1,
                ' accepting either the stored spelling or its lower-case form. StrIT keeps the
                ' stored spelling, which later decides between hole and shaft.
                StrIT = XMl_RootNode_IT.ChildNodes(ShoCt0).ChildNodes(1).InnerText
                If StrIT = StrSrDM Or StrSrDM = StrIT.ToLower Then
                    BoSrDm = True
                    Exit For
                Else
                    BoSrDm = False
                    TBK1H_ES0.Text = ""
                    TBK1H_EI0.Text = ""
                    TBK1H_MS.Text = "代码输入错误！"
                End If
                ShoCt0 += 1
            Next
            ' Reset so the size search starts at row 0.
            ShoCt0 = 0

            '取范围
            For ShoCt3a As Integer = 0 To 20
                ' Finds the size row among rows 0 to 20, then the grade column within it, and
                ' stores that cell as IT.
                Si_IT0 = CSng(XMl_RootNode_IT.ChildNodes(ShoCt0).ChildNodes(1).InnerText)
                Si_IT1 = CSng(XMl_RootNode_IT.ChildNodes(ShoCt0).ChildNodes(2).InnerText)
                ' And binds tighter than Or, so the test means lower < size < upper, or size =
                ' upper: a range open below and closed above. With rows 10–18 and 18–30, a size of
                ' 18 falls in the first row.
                If Si1 > Si_IT0 And Si1 < Si_IT1 Or Si1 = Si_IT1 Then
                    For ShoCt3b As Integer = 0 To 17
                        ShoB = GetNumbers(XMl_RootNode_IT.ChildNodes(ShoCt0).ChildNodes(ShoCt1).Name)
                        If ShoSrIT = ShoB Then
                            IT = CSng(XMl_RootNode_IT.ChildNodes(ShoCt0).ChildNodes(ShoCt1).InnerText)
                            Exit For
                        Else
                            TBK1H_ES0.Text = ""
                            TBK1H_EI0.Text = ""
                            TBK1H_MS.Text = "IT数据库错误！"
                        End If
                        ShoCt1 += 1
                    Next
                    ' Leaves the size search once the grade column was found; otherwise later rows
                    ' are still tested.
                    If ShoSrIT = ShoB Then Exit For
                Else
                    TBK1H_ES0.Text = ""
                    TBK1H_EI0.Text = ""
                    TBK1H_MS.Text = "请输入 0-3150 范围值！"
                End If
                ShoCt0 += 1
            Next
            '运算开始
            StrITNo = GetNumbers(XMl_RootNode_IT.ChildNodes(0).ChildNodes(ShoCt2).Name)
            ' The whole code must equal the stored letters plus the grade digits, in the stored
            ' spelling for holes or its lower case for shafts. A code with extra characters, such
            ' as a leading zero in the grade, can pass the numeric grade test yet fail this text
            ' comparison.
            If StrSrDmIT = StrIT + StrITNo Then
                ' J6 to J8 are looked up in the hole table under their full code, and the value is
                ' used as the upper limit (SuKES).
                If StrSrDM = "J" And (StrSrDmIT = "J6" Or StrSrDmIT = "J7" Or StrSrDmIT = "J8") Then
                    StrSrDM = StrSrDmIT
                    SuK1()
                    SuKES()
                ElseIf (StrSrDM = "K" And ShoSrIT <= 8) Then
                    ' Element name of the hole-table column for this case; it must match the XML
                    ' name exactly, encoded characters included.
                    StrSrDM = "_x2264_K8"
                    SuK1()
                    If (Si1 > 0 And Si1 <= 3) Or (Si1 > 500 And Si1 <= 3150) Then
                        SuKES()             '远不于3   远大于500
                    ElseIf (Si1 > 3 And Si1 <= 500) Then
                        SuDELTA()
                        SuKES_D()   '项目3-大500
                    End If
                ElseIf (StrSrDM = "K" And ShoSrIT > 8) Then
                    StrSrDM = "_x003E_K8"
                    SuK1()
                    If (Si1 > 0 And Si1 <= 3) Then
                        SuKES()
                    End If
                ElseIf (StrSrDM = "M" And ShoSrIT <= 8) Then
                    StrSrDM = "_x2264_M8"
                    SuK1()
                    If (Si1 > 0 And Si1 <= 3) Or (Si1 > 500 And Si1 <= 3150) Then
                        SuKES()             '远不于3   远大于500
                    ElseIf (Si1 > 3 And Si1 <= 500) Then
                        SuDELTA()
                        SuKES_D()   '项目3-大500
                    End If
                ElseIf (StrSrDM = "M" And ShoSrIT > 8) Then
                    ' M and N above grade 8 use their own columns and always the plain upper-limit
                    ' formula.
                    StrSrDM = "_x003E_M8"
                    SuK1()
                    SuKES()
                ElseIf (StrSrDM = "N" And ShoSrIT <= 8) Then
                    StrSrDM = "_x2264_N8"
                    SuK1()
                    If (Si1 > 0 And Si1 <= 3) Or (Si1 > 500 And Si1 <= 3150) Then
                        SuKES()             '远不于3   远大于500
                    ElseIf (Si1 > 3 And Si1 <= 500) Then
                        SuDELTA()
                        SuKES_D()   '项目3-大500
                    End If
                ElseIf (StrSrDM = "N" And ShoSrIT > 8) Then
                    StrSrDM = "_x003E_N8"
                    SuK1()
                    SuKES()
                ElseIf StrSrDM = "JS" Then
                    ' JS needs no table value: SuJS shows plus or minus half of IT.
                    SuJS()
                Else
                    ' Code rows 21 to 31 hold codes whose table value is the lower limit, and
                    ' SuKEI adds IT to get the upper one. ShoCt3 advances on each miss. Messages
                    ' written on misses are replaced when a later routine succeeds.
                    For ShoCt3c As Integer = 0 To 10
                        If StrSrDM = XMl_RootNode_IT.ChildNodes(ShoCt3).ChildNodes(1).InnerText Then '抽取所有KEI孔的最大极限
                            SuK1()
                            SuKEI()
                            Exit Sub
                        Else
                            TBK1H_ES0.Text = ""
                            TBK1H_EI0.Text = ""
                            TBK1H_MS.Text = "无法取得A-H代码！"
                        End If
                        ShoCt3 += 1
                    Next
                    ' Code rows 37 to 48 use the table value as the upper limit. Above grade 7 it
                    ' is used directly (SuKES); at grade 7 or finer, the delta value is added
                    ' first (SuKES_D).
                    For ShoCt4a As Integer = 0 To 11
                        If StrSrDM = XMl_RootNode_IT.ChildNodes(ShoCt4).ChildNodes(1).InnerText And ShoSrIT > 7 Then      ' 孔的△项目3-大500
                            SuK1()
                            SuKES()
                            Exit Sub
                        ElseIf StrSrDM = XMl_RootNode_IT.ChildNodes(ShoCt4).ChildNodes(1).InnerText And ShoSrIT <= 7 Then      ' 孔的△项目3-大500
                            SuK1()
                            SuDELTA()
                            SuKES_D()         '孔（不含K.M.N）（≤IT8）= ES
                            Exit Sub
                        Else
                            TBK1H_ES0.Text = ""
                            TBK1H_EI0.Text = ""
                            TBK1H_MS.Text = "无法取得P-ZC代码！"
                        End If
                        ShoCt4 += 1
                    Next
                    ' Reached only when the code passed the row search above but fits none of
                    ' these groups.
                    TBK1H_ES0.Text = ""
                    TBK1H_EI0.Text = ""
                    TBK1H_MS.Text = "未知错误！"
                End If
            ElseIf (StrSrDmIT = StrIT.ToLower + StrITNo) Then
                ' j5 and j6 share one shaft-table column, while j7 and j8 use their full code. All
                ' are treated as lower limits (SuZei).
                If StrSrDM = "j" And (StrSrDmIT = "j5" Or StrSrDmIT = "j6") Then '对照同级公差IT5，6，孔的IT取奇数，轴的IT取偶数。
                    StrSrDM = "j5-j6"
                    SuZ1()
                    SuZei()
                ElseIf (StrSrDM = "j" And (StrSrDmIT = "j7" Or StrSrDmIT = "j8")) Then
                    StrSrDM = StrSrDmIT
                    SuZ1()
                    SuZei()
                ElseIf StrSrDM = "k" And (ShoSrIT >= 4 And ShoSrIT <= 7) Then
                    StrSrDM = "k4-k7"
                    SuZ1()
                    SuZei()
                ElseIf (StrSrDM = "k" And ShoSrIT <= 3) Or (StrSrDM = "k" And ShoSrIT > 7) Then
                    StrSrDM = "_x2264_k3_x003E_k7"
                    SuZ1()
                    SuZei()
                ElseIf StrSrDM = "js" Then
                    SuJS()
                Else
                    ' Code rows 21 to 31, compared in lower case, give the shaft's upper limit,
                    ' and SuZes subtracts IT.
                    For ShoCt3d As Integer = 0 To 10
                        If StrSrDM = XMl_RootNode_IT.ChildNodes(ShoCt3).ChildNodes(1).InnerText.ToLower Then '抽取所有KEI轴的最大极限
                            SuZ1()
                            SuZes()
                            Exit Sub
                        Else
                            TBK1H_MS.Text = "输入代码或对应IT无值，请确认取值范围！"
                            TBK1H_ES0.Text = ""
                            TBK1H_EI0.Text = ""
                        End If
                        ShoCt3 += 1
                    Next
                    ' Code rows 35 to 48, compared in lower case, give the shaft's lower limit,
                    ' and SuZei adds IT.
                    For ShoCt5a As Integer = 0 To 13
                        If StrSrDM = XMl_RootNode_IT.ChildNodes(ShoCt5).ChildNodes(1).InnerText.ToLower Then '抽取所有KEI轴的最小极限
                            SuZ1()
                            SuZei()
                            Exit Sub
                        Else
                            TBK1H_MS.Text = "输入代码或对应IT无值，请确认取值范围！"
                            TBK1H_ES0.Text = ""
                            TBK1H_EI0.Text = ""
                        End If
                        ShoCt5 += 1
                    Next
                    TBK1H_ES0.Text = ""
                    TBK1H_EI0.Text = ""
                    TBK1H_MS.Text = "未知错误！"
                End If
            Else
                ' The code's text does not equal the letters plus grade digits in either spelling.
                TBK1H_MS.Text = "输入格式不正确"
                TBK1H_ES0.Text = ""
                TBK1H_EI0.Text = ""
                Exit Sub
            End If
            '运算结束
        Catch ex As Exception
            ' Any exception from the lookups or conversions ends here. Only the typed-mode pair is
            ' blanked, and the message keeps whatever the last step wrote.
            TBK1H_ES0.Text = ""
            TBK1H_EI0.Text = ""
        End Try
    End Sub


    ''' <summary>
    ''' 提取数字
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetNumbers(ByVal str As String) As String
        ' Removes every Latin letter, in either case, and trims, leaving digits and any other
        ' characters: "H7" gives "7", "js6" gives "6".
        Return Regex.Replace(str, "[a-z]", "", RegexOptions.IgnoreCase).Trim()
    End Function

    ''' <summary>
    ''' 提取字符
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetString(ByVal str As String) As String
        ' Removes every digit and trims: "H7" gives "H", "js6" gives "js". IgnoreCase has no
        ' effect on digits.
        Return Regex.Replace(str, "[0-9]", "", RegexOptions.IgnoreCase).Trim()
    End Function

    Private Sub TB1H_DM_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB1H_DM.GotFocus
        ' Focusing the code box switches to typed mode, dims the fit panel and recomputes from
        ' TB1H_DM.
        Bo_Ph = False
        Bod1H_Ph.Opacity = 0.25
        Su1()
    End Sub

    Private Sub Bod1H_Ph_MouseLeave(sender As Object, e As System.Windows.Input.MouseEventArgs) Handles Bod1H_Ph.MouseLeave
        ' The fit panel stays bright after the pointer leaves only while fit mode is active.
        If Bo_Ph = False Then
            Bod1H_Ph.Opacity = 0.25
        End If
    End Sub

    Private Sub Bod1H_Ph_MouseMove(sender As Object, e As System.Windows.Input.MouseEventArgs) Handles Bod1H_Ph.MouseMove
        ' Hover highlight, undone by MouseLeave unless the panel is the active one.
        Bod1H_Ph.Opacity = 1
    End Sub

    Private Sub Bod1H_Ph_MouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs) Handles Bod1H_Ph.MouseLeftButtonDown
        SU_Ph()
    End Sub

    ''' <summary>
    ''' Switches to fit mode when not already in it, computes the hole pass and then the shaft pass,
    ''' and moves the highlight and focus to the fit panel. While Bo_Ph is already True it does
    ''' nothing.
    ''' </summary>
    Public Sub SU_Ph()
        If Bo_Ph = False Then
            Bo_Ph = True
            BoDM1dm2 = False
            Su1()
            BoDM1dm2 = True
            Su1()
            BoDM1dm2 = False
            Bod1H_DM.Opacity = 0.25
            Bod1H_Ph.Opacity = 1
            CB1H_DM1.Focus()
        End If
    End Sub
    Private Sub Bod1H_DM_MouseLeave(sender As Object, e As System.Windows.Input.MouseEventArgs) Handles Bod1H_DM.MouseLeave
        ' The typed-code panel stays bright after the pointer leaves only while typed mode is
        ' active.
        If Bo_Ph = True Then
            Bod1H_DM.Opacity = 0.25
        End If
    End Sub

    Private Sub Bod1H_DM_MouseMove(sender As Object, e As System.Windows.Input.MouseEventArgs) Handles Bod1H_DM.MouseMove
        Bod1H_DM.Opacity = 1
    End Sub

    Private Sub Bod1H_DM_MouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs) Handles Bod1H_DM.MouseLeftButtonDown
        ' Clicking the typed-code panel switches back to typed mode and recomputes from TB1H_DM.
        Bo_Ph = False
        Bod1H_DM.Opacity = 1
        Bod1H_Ph.Opacity = 0.25
        Su1()

    End Sub

    ''' <summary>
    ''' 【K】K后括号为IT，K为每一级下代码，1交集；2孔
    ''' </summary>
    ''' <remarks></remarks>
    Sub SuK1()
        Dim ShoCt0 As Int16 = 0
        Dim ShoCt1 As Int16 = 3

        Dim Si_K0, Si_K1 As Single
        TB1H_DM.Foreground = New SolidColorBrush(Colors.Black)
        SiKEi_ES1 = 0
        ' Scans up to 41 rows. If no earlier row returned and the table has fewer rows than that,
        ' reading past the last row throws, and Su1's Catch takes over.
        For ShoCt0a As Integer = 0 To 40
            Si_K0 = CSng(XMl_RootNode_K1.ChildNodes(ShoCt0).ChildNodes(1).InnerText)
            Si_K1 = CSng(XMl_RootNode_K1.ChildNodes(ShoCt0).ChildNodes(2).InnerText)
            If (Si1 > Si_K0 And Si1 < Si_K1) Or Si1 = Si_K1 Then
                ' Scans columns from child 3 onward, up to 39 of them. Past the last child,
                ' ChildNodes returns Nothing, so reading its Name throws, and the Catch marks that
                ' read as failed with 10000.
                For ShoCt1a As Integer = 0 To 38
                    Try
                        ' Reset on each pass, so a 10000 from a failed read blocks only that same
                        ' pass's comparison, while StrKuDM still holds the previous column's name.
                        SiKEi_ES1 = 0
                        StrKuDM = XMl_RootNode_K1.ChildNodes(ShoCt0).ChildNodes(ShoCt1).Name
                    Catch ex As Exception
                        SiKEi_ES1 = 10000
                        TBK1H_ES0.Text = ""
                        TBK1H_EI0.Text = ""
                        TBK1H_MS.Text = "库取值错误！"
                    End Try
                    If StrSrDM = StrKuDM And Not SiKEi_ES1 = 10000 Then
                        SiKEi_ES1 = CSng(XMl_RootNode_K1.ChildNodes(ShoCt0).ChildNodes(ShoCt1).InnerText)
                        TBK1H_MS.Text = ""
                        Exit Sub
                    Else
                        ' A miss also writes 10000, so if no column matches, the caller sees the
                        ' failure value.
                        SiKEi_ES1 = 10000
                        TBK1H_ES0.Text = ""
                        TBK1H_EI0.Text = ""
                        TBK1H_MS.Text = "当前基本尺寸对应代码无值！"
                    End If
                    ShoCt1 += 1
                Next
            Else
                TBK1H_ES0.Text = ""
                TBK1H_EI0.Text = ""
                TBK1H_MS.Text = "请输入 0-3150 范围值！"
            End If
            ShoCt0 += 1
        Next

    End Sub

    ''' <summary>
    ''' 值Δ
    ''' </summary>
    ''' <remarks></remarks>
    Sub SuDELTA()
        Dim ShoCt0 As Int16 = 0
        Dim ShoCt1 As Int16 = 0
        Dim Si_K0, Si_K1 As Single
        For ShoCt0a As Integer = 0 To 40
            Si_K0 = CSng(XMl_RootNode_K1.ChildNodes(ShoCt0).ChildNodes(1).InnerText)
            Si_K1 = CSng(XMl_RootNode_K1.ChildNodes(ShoCt0).ChildNodes(2).InnerText)
            If (Si1 > Si_K0 And Si1 < Si_K1) Or Si1 = Si_K1 Then
                For ShoCt1a As Integer = 0 To 40
                    Try
                        If "DELTA" & CInt(ShoSrIT) = XMl_RootNode_K1.ChildNodes(ShoCt0).ChildNodes(ShoCt1).Name Then
                            SiDELTA = CSng(XMl_RootNode_K1.ChildNodes(ShoCt0).ChildNodes(ShoCt1).InnerText)
                            TBK1H_MS.Text = ""
                            Exit Sub
                        Else
                            TBK1H_ES0.Text = ""
                            TBK1H_EI0.Text = ""
                            SiDELTA = 10000
                            TBK1H_MS.Text = "△值错误！"
                        End If
                    Catch ex As Exception
                        TBK1H_ES0.Text = ""
                        TBK1H_EI0.Text = ""
                        SiDELTA = 10000
                        TBK1H_MS.Text = "△值错误！"
                    End Try
                    ShoCt1 += 1
                Next
            Else
                TBK1H_ES0.Text = ""
                TBK1H_EI0.Text = ""
                TBK1H_MS.Text = "请输入 0-3150 范围值！"
            End If
            ShoCt0 += 1
        Next
    End Sub

    ''' <summary>
    ''' 选择 轴从A-H
    ''' </summary>
    ''' <remarks></remarks>
    Sub SuZ1()
        Dim ShoCt0 As Int16 = 0
        Dim ShoCt1 As Int16 = 3
        Dim Si_Z0, Si_Z1 As Single
        SiZes_ei1 = 0
        For ShoCt0a As Integer = 0 To 40
            Si_Z0 = CSng(XMl_RootNode_Z1.ChildNodes(ShoCt0).ChildNodes(1).InnerText)
            Si_Z1 = CSng(XMl_RootNode_Z1.ChildNodes(ShoCt0).ChildNodes(2).InnerText)
            If (Si1 > Si_Z0 And Si1 < Si_Z1) Or Si1 = Si_Z1 Then
                For ShoCt1a As Integer = 0 To 38
                    Try
                        SiZes_ei1 = 0
                        StrKuDM = XMl_RootNode_Z1.ChildNodes(ShoCt0).ChildNodes(ShoCt1).Name
                    Catch ex As Exception
                        TBK1H_ES0.Text = ""
                        TBK1H_EI0.Text = ""
                        TBK1H_MS.Text = "代码超出范围！"
                        SiZes_ei1 = 10000
                    End Try
                    If StrSrDM = StrKuDM And Not SiZes_ei1 = 10000 Then
                        SiZes_ei1 = CSng(XMl_RootNode_Z1.ChildNodes(ShoCt0).ChildNodes(ShoCt1).InnerText)
                        TBK1H_MS.Text = ""
                        Exit Sub
                    Else
                        SiZes_ei1 = 10000
                        TBK1H_ES0.Text = ""
                        TBK1H_EI0.Text = ""
                        TBK1H_MS.Text = "超出范围！"
                    End If
                    ShoCt1 += 1
                Next
            Else
                TBK1H_ES0.Text = ""
                TBK1H_EI0.Text = ""
                TBK1H_MS.Text = "请输入 0-3150 范围值！"
            End If
            ShoCt0 += 1
        Next
    End Sub

    ''' <summary>
    ''' K2程序
    ''' </summary>
    ''' <remarks></remarks>
    Sub SuKEI()
        If SiKEi_ES1 <> 10000 Then
            If SiKEi_ES1 + IT > 0 Then
                ' The "+" text is converted back to Single on assignment, so the field holds a
                ' plain number, and SuKJG adds the sign again for display.
                SiJG_ES1 = ("+" & (SiKEi_ES1 + IT) / 1000)
            Else
                SiJG_ES1 = (SiKEi_ES1 + IT) / 1000
            End If
            If SiKEi_ES1 > 0 Then
                SiJG_EI1 = ("+" & SiKEi_ES1 / 1000)
            Else
                SiJG_EI1 = SiKEi_ES1 / 1000
            End If
            SuKJG()
        Else
            ' On failure, the typed pair and the hole pair are blanked, and the shaft pair is left
            ' to its own pass.
            TBK1H_MS.Text = "超出范围！"
            TBK1H_ES0.Text = ""
            TBK1H_EI0.Text = ""
            TBK1H_ES1.Text = ""
            TBK1H_EI1.Text = ""
        End If

        ' Restores the two-line layout for the pair in use: the upper text smaller and raised by
        ' 5, and the lower text shown. The Hidden check means this happens only after SuJS
        ' collapsed the pair, so the margins do not drift over repeated calls.
        If Bo_Ph = True Then
            If BoDM1dm2 = False Then
                If TBK1H_EI1.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_ES1.Margin = New Thickness(TBK1H_ES1.Margin.Left, TBK1H_ES1.Margin.Top - 5, TBK1H_ES1.Margin.Right, TBK1H_ES1.Margin.Bottom)
                    TBK1H_ES1.FontSize = 12
                    TBK1H_EI1.Visibility = Visibility.Visible
                End If
            Else
                If TBK1H_ei2.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_es2.Margin = New Thickness(TBK1H_es2.Margin.Left, TBK1H_es2.Margin.Top - 5, TBK1H_es2.Margin.Right, TBK1H_es2.Margin.Bottom)
                    TBK1H_es2.FontSize = 12
                    TBK1H_ei2.Visibility = Visibility.Visible
                End If
            End If
        Else
            If TBK1H_EI0.Visibility = Visibility.Hidden Then  '震动只运行一次
                TBK1H_ES0.Margin = New Thickness(TBK1H_ES0.Margin.Left, TBK1H_ES0.Margin.Top - 5, TBK1H_ES0.Margin.Right, TBK1H_ES0.Margin.Bottom)
                TBK1H_ES0.FontSize = 12
                TBK1H_EI0.Visibility = Visibility.Visible
            End If

        End If

    End Sub

    ''' <summary>
    ''' Writes hole results. In typed mode they go to TBK1H_ES0/EI0 and both fit pairs are cleared.
    ''' In fit mode they go to TBK1H_ES1/EI1 and only the typed pair is cleared, so the shaft pair
    ''' from the other pass survives. Positive values get a leading "+"; zero and negatives are
    ''' shown as they are.
    ''' </summary>
    Sub SuKJG()
        If Bo_Ph = False Then
            If SiJG_ES1 > 0 Then
                TBK1H_ES0.Text = "+" & SiJG_ES1
            Else
                TBK1H_ES0.Text = SiJG_ES1
            End If
            If SiJG_EI1 > 0 Then
                TBK1H_EI0.Text = "+" & SiJG_EI1
            Else
                TBK1H_EI0.Text = SiJG_EI1
            End If
            TBK1H_ES1.Text = ""
            TBK1H_EI1.Text = ""
            TBK1H_es2.Text = ""
            TBK1H_ei2.Text = ""
        Else
            If SiJG_ES1 > 0 Then
                TBK1H_ES1.Text = "+" & SiJG_ES1
            Else
                TBK1H_ES1.Text = SiJG_ES1
            End If
            If SiJG_EI1 > 0 Then
                TBK1H_EI1.Text = "+" & SiJG_EI1
            Else
                TBK1H_EI1.Text = SiJG_EI1
            End If
            TBK1H_ES0.Text = ""
            TBK1H_EI0.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same as SuKJG for shaft results, whose fit-mode pair is TBK1H_es2/ei2.
    ''' </summary>
    Sub SuZJG()
        If Bo_Ph = False Then
            If SiJG_ES1 > 0 Then
                TBK1H_ES0.Text = "+" & SiJG_ES1
            Else
                TBK1H_ES0.Text = SiJG_ES1
            End If
            If SiJG_EI1 > 0 Then
                TBK1H_EI0.Text = "+" & SiJG_EI1
            Else
                TBK1H_EI0.Text = SiJG_EI1
            End If
            TBK1H_ES1.Text = ""
            TBK1H_EI1.Text = ""
            TBK1H_es2.Text = ""
            TBK1H_ei2.Text = ""
        Else
            If SiJG_ES1 > 0 Then
                TBK1H_es2.Text = "+" & SiJG_ES1
            Else
                TBK1H_es2.Text = SiJG_ES1
            End If
            If SiJG_EI1 > 0 Then
                TBK1H_ei2.Text = "+" & SiJG_EI1
            Else
                TBK1H_ei2.Text = SiJG_EI1
            End If
            TBK1H_ES0.Text = ""
            TBK1H_EI0.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Symmetric result of half of IT divided by 1000: IT 21 gives "±0.0105". TBK1H_ES0 and
    ''' TBK1H_es2 are written on every call, and TBK1H_ES1 only on a hole pass. The mode branch
    ''' below then clears the pairs that do not apply.
    ''' </summary>
    Sub SuJS()
        TBK1H_ES0.Text = "±" & IT / 2 / 1000
        If BoDM1dm2 = False Then
            TBK1H_ES1.Text = "±" & IT / 2 / 1000
        End If
        TBK1H_es2.Text = "±" & IT / 2 / 1000
        ' In fit mode, the lower block of the pair in use is hidden, and the upper one is enlarged
        ' and lowered by 5, undoing the shift the formula routines apply. The Visible checks keep
        ' that shift from repeating.
        If Bo_Ph = True Then
            If BoDM1dm2 = False Then
                If TBK1H_EI1.Visibility = Visibility.Visible Then
                    TBK1H_EI1.Visibility = Visibility.Hidden
                    TBK1H_ES1.FontSize = 18
                    TBK1H_ES1.Margin = New Thickness(TBK1H_ES1.Margin.Left, TBK1H_ES1.Margin.Top + 5, TBK1H_ES1.Margin.Right, TBK1H_ES1.Margin.Bottom)
                End If
            Else
                If TBK1H_ei2.Visibility = Visibility.Visible Then
                    TBK1H_ei2.Visibility = Visibility.Hidden
                    TBK1H_es2.FontSize = 18
                    TBK1H_es2.Margin = New Thickness(TBK1H_es2.Margin.Left, TBK1H_es2.Margin.Top + 5, TBK1H_es2.Margin.Right, TBK1H_es2.Margin.Bottom)
                End If
            End If
            TBK1H_ES0.Text = ""
            TBK1H_EI0.Text = ""
        Else
            TBK1H_ES1.Text = ""
            TBK1H_EI1.Text = ""
            TBK1H_es2.Text = ""
            TBK1H_ei2.Text = ""
            If TBK1H_EI0.Visibility = Visibility.Visible Then
                TBK1H_EI0.Visibility = Visibility.Hidden
                TBK1H_ES0.FontSize = 18
                TBK1H_ES0.Margin = New Thickness(TBK1H_ES0.Margin.Left, TBK1H_ES0.Margin.Top + 5, TBK1H_ES0.Margin.Right, TBK1H_ES0.Margin.Bottom)
            End If
        End If
        TBK1H_MS.Text = ""
    End Sub


    ''' <summary>
    ''' For codes whose table value is the upper limit: upper = value and lower = value − IT, both
    ''' divided by 1000. A value of −8 with IT 21 gives −0.008 and −0.029. Layout handling is the
    ''' same as in SuKEI.
    ''' </summary>
    Sub SuKES()
        If SiKEi_ES1 <> 10000 Then
            If SiKEi_ES1 - IT > 0 Then              '运算
                SiJG_EI1 = "+" & (SiKEi_ES1 - IT) / 1000
            Else
                SiJG_EI1 = (SiKEi_ES1 - IT) / 1000
            End If
            If SiKEi_ES1 > 0 Then
                SiJG_ES1 = "+" & SiKEi_ES1 / 1000
            Else
                SiJG_ES1 = SiKEi_ES1 / 1000
            End If
            TBK1H_MS.Text = ""
            SuKJG()
        Else
            TBK1H_MS.Text = "超出范围！"
            TBK1H_ES0.Text = ""
            TBK1H_EI0.Text = ""
            TBK1H_ES1.Text = ""
            TBK1H_EI1.Text = ""
        End If
        If Bo_Ph = True Then
            If BoDM1dm2 = False Then
                If TBK1H_EI1.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_ES1.Margin = New Thickness(TBK1H_ES1.Margin.Left, TBK1H_ES1.Margin.Top - 5, TBK1H_ES1.Margin.Right, TBK1H_ES1.Margin.Bottom)
                    TBK1H_ES1.FontSize = 12
                    TBK1H_EI1.Visibility = Visibility.Visible
                End If
            Else
                If TBK1H_ei2.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_es2.Margin = New Thickness(TBK1H_es2.Margin.Left, TBK1H_es2.Margin.Top - 5, TBK1H_es2.Margin.Right, TBK1H_es2.Margin.Bottom)
                    TBK1H_es2.FontSize = 12
                    TBK1H_ei2.Visibility = Visibility.Visible
                End If
            End If
        Else
            If TBK1H_EI0.Visibility = Visibility.Hidden Then  '震动只运行一次
                TBK1H_ES0.Margin = New Thickness(TBK1H_ES0.Margin.Left, TBK1H_ES0.Margin.Top - 5, TBK1H_ES0.Margin.Right, TBK1H_ES0.Margin.Bottom)
                TBK1H_ES0.FontSize = 12
                TBK1H_EI0.Visibility = Visibility.Visible
            End If


        End If
    End Sub

    ''' <summary>
    ''' 偏离值有Δ
    ''' </summary>
    ''' <remarks></remarks>
    Sub SuKES_D()
        If SiKEi_ES1 <> 10000 And SiDELTA <> 10000 Then
            If SiKEi_ES1 + SiDELTA - IT > 0 Then
                SiJG_EI1 = "+" & (SiKEi_ES1 + SiDELTA - IT) / 1000
            Else
                SiJG_EI1 = (SiKEi_ES1 + SiDELTA - IT) / 1000
            End If
            If SiKEi_ES1 + SiDELTA > 0 Then
                SiJG_ES1 = "+" & (SiKEi_ES1 + SiDELTA) / 1000
            Else
                SiJG_ES1 = (SiKEi_ES1 + SiDELTA) / 1000
            End If
            TBK1H_MS.Text = ""
            SuKJG()
        Else
            TBK1H_MS.Text = "超出范围！"
            TBK1H_ES0.Text = ""
            TBK1H_EI0.Text = ""
            TBK1H_ES1.Text = ""
            TBK1H_EI1.Text = ""
        End If
        If Bo_Ph = True Then
            If BoDM1dm2 = False Then
                If TBK1H_EI1.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_ES1.Margin = New Thickness(TBK1H_ES1.Margin.Left, TBK1H_ES1.Margin.Top - 5, TBK1H_ES1.Margin.Right, TBK1H_ES1.Margin.Bottom)
                    TBK1H_ES1.FontSize = 12
                    TBK1H_EI1.Visibility = Visibility.Visible
                End If
            Else
                If TBK1H_ei2.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_es2.Margin = New Thickness(TBK1H_es2.Margin.Left, TBK1H_es2.Margin.Top - 5, TBK1H_es2.Margin.Right, TBK1H_es2.Margin.Bottom)
                    TBK1H_es2.FontSize = 12
                    TBK1H_ei2.Visibility = Visibility.Visible
                End If
            End If
        Else
            If TBK1H_EI0.Visibility = Visibility.Hidden Then  '震动只运行一次
                TBK1H_ES0.Margin = New Thickness(TBK1H_ES0.Margin.Left, TBK1H_ES0.Margin.Top - 5, TBK1H_ES0.Margin.Right, TBK1H_ES0.Margin.Bottom)
                TBK1H_ES0.FontSize = 12
                TBK1H_EI0.Visibility = Visibility.Visible
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shaft codes whose table value is the upper limit: upper = value and lower = value − IT,
    ''' shown through SuZJG. A value of −20 with IT 13 gives −0.02 and −0.033.
    ''' </summary>
    Sub SuZes()
        If SiZes_ei1 <> 10000 Then
            If SiZes_ei1 - IT > 0 Then                'ei
                SiJG_EI1 = "+" & (SiZes_ei1 - IT) / 1000
            Else
                SiJG_EI1 = (SiZes_ei1 - IT) / 1000
            End If
            If SiZes_ei1 > 0 Then
                SiJG_ES1 = "+" & SiZes_ei1 / 1000
            Else
                SiJG_ES1 = SiZes_ei1 / 1000
            End If
            TBK1H_MS.Text = ""
            SuZJG()
        Else
            ' On failure, the typed pair and the shaft pair are blanked, and the hole pair is left
            ' untouched.
            TBK1H_MS.Text = "超出范围！"
            TBK1H_ES0.Text = ""
            TBK1H_EI0.Text = ""
            TBK1H_es2.Text = ""
            TBK1H_ei2.Text = ""
        End If
        If Bo_Ph = True Then
            If BoDM1dm2 = False Then
                If TBK1H_EI1.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_ES1.Margin = New Thickness(TBK1H_ES1.Margin.Left, TBK1H_ES1.Margin.Top - 5, TBK1H_ES1.Margin.Right, TBK1H_ES1.Margin.Bottom)
                    TBK1H_ES1.FontSize = 12
                    TBK1H_EI1.Visibility = Visibility.Visible
                End If
            Else
                If TBK1H_ei2.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_es2.Margin = New Thickness(TBK1H_es2.Margin.Left, TBK1H_es2.Margin.Top - 5, TBK1H_es2.Margin.Right, TBK1H_es2.Margin.Bottom)
                    TBK1H_es2.FontSize = 12
                    TBK1H_ei2.Visibility = Visibility.Visible
                End If
            End If
        Else
            If TBK1H_EI0.Visibility = Visibility.Hidden Then  '震动只运行一次
                TBK1H_ES0.Margin = New Thickness(TBK1H_ES0.Margin.Left, TBK1H_ES0.Margin.Top - 5, TBK1H_ES0.Margin.Right, TBK1H_ES0.Margin.Bottom)
                TBK1H_ES0.FontSize = 12
                TBK1H_EI0.Visibility = Visibility.Visible
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shaft codes whose table value is the lower limit: lower = value and upper = value + IT. A
    ''' value of 2 with IT 13 gives "+0.002" and "+0.015".
    ''' </summary>
    Sub SuZei()
        If SiZes_ei1 <> 10000 Then
            If SiZes_ei1 + IT > 0 Then                'ei
                SiJG_ES1 = "+" & (SiZes_ei1 + IT) / 1000
            Else
                SiJG_ES1 = (SiZes_ei1 + IT) / 1000
            End If
            If SiZes_ei1 > 0 Then
                SiJG_EI1 = "+" & SiZes_ei1 / 1000
            Else
                SiJG_EI1 = SiZes_ei1 / 1000
            End If
            TBK1H_MS.Text = ""
            SuZJG()
        Else
            TBK1H_MS.Text = "超出范围！"
            TBK1H_ES0.Text = ""
            TBK1H_EI0.Text = ""
            TBK1H_es2.Text = ""
            TBK1H_ei2.Text = ""
        End If
        If Bo_Ph = True Then
            If BoDM1dm2 = False Then
                If TBK1H_EI1.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_ES1.Margin = New Thickness(TBK1H_ES1.Margin.Left, TBK1H_ES1.Margin.Top - 5, TBK1H_ES1.Margin.Right, TBK1H_ES1.Margin.Bottom)
                    TBK1H_ES1.FontSize = 12
                    TBK1H_EI1.Visibility = Visibility.Visible
                End If
            Else
                If TBK1H_ei2.Visibility = Visibility.Hidden Then  '震动只运行一次
                    TBK1H_es2.Margin = New Thickness(TBK1H_es2.Margin.Left, TBK1H_es2.Margin.Top - 5, TBK1H_es2.Margin.Right, TBK1H_es2.Margin.Bottom)
                    TBK1H_es2.FontSize = 12
                    TBK1H_ei2.Visibility = Visibility.Visible
                End If
            End If
        Else
            If TBK1H_EI0.Visibility = Visibility.Hidden Then  '震动只运行一次
                TBK1H_ES0.Margin = New Thickness(TBK1H_ES0.Margin.Left, TBK1H_ES0.Margin.Top - 5, TBK1H_ES0.Margin.Right, TBK1H_ES0.Margin.Bottom)
                TBK1H_ES0.FontSize = 12
                TBK1H_EI0.Visibility = Visibility.Visible
            End If

        End If
    End Sub

End Class
