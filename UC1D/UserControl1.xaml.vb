' Converts a value typed into one text box to every other unit box in the same group: length,
' mass, volume, pressure, force, angle and speed. The control also loads a local XPS document into
' a viewer when tab 7 of jjYY_Copy is selected. Each group has a mode field that a GotFocus
' handler sets, and the focused box is painted white and the rest yellow. Every TextChanged
' handler in a group calls that group's conversion routine, which reads the mode to choose the
' source box and then writes all the others. Status messages go to TBK1D_MS, and the shared timer
' MS restores the hint text six seconds after a message is shown.
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Threading
''' <summary>
''' A group's conversion only works after one of its boxes has received focus. The mode fields start
''' at 0, and no conversion routine has a branch for 0, so text changed before any focus, for
''' example while the XAML loads, updates nothing.
''' </summary>
Public Class UserControl1
    ''' <summary>
    ''' Source box for the length group: 1 mm, 2 cm, 3 dm, 4 m, 5 um, 6 in, 7 km. The um and in
    ''' handlers set 5 and 6 in that order, so the numbers do not follow the XAML box order.
    ''' </summary>
    Dim HS_CD As Integer
    ''' <summary>
    ''' Source box for the mass group: 1 kg, 2 g, 3 j, 4 t, 5 lb.
    ''' </summary>
    Dim HS_ZL As Integer
    ''' <summary>
    ''' Source box for the volume group: 1 l, 2 ml, 3 m3, 4 mm3.
    ''' </summary>
    Dim HS_TJ As Integer
    ''' <summary>
    ''' Source box for the pressure group: 1 MPa, 2 KPa, 3 Pa, 4 atm, 5 kgfcm2.
    ''' </summary>
    Dim HS_YL As Integer
    ''' <summary>
    ''' Source box for the force group: 1 N, 2 kgf, 3 tf.
    ''' </summary>
    Dim HS_L As Integer
    ''' <summary>
    ''' Source box for the angle group. Only 1 (decimal degrees), 2 (any of the d, f and m boxes)
    ''' and 5 (rad) are ever assigned, and TB_HS_JD has branches for just those three.
    ''' </summary>
    Dim HS_JD As Integer
    ''' <summary>
    ''' Source box for the speed group: 1 ms, 2 kmh, 3 mms.
    ''' </summary>
    Dim HS_SD As Integer
    Dim HS_YD As Integer
    ''' <summary>
    ''' Used only by TB_HS_JD to convert between degrees and radians.
    ''' </summary>
    Dim Pi As Double = Math.PI
    ''' <summary>
    ''' One timer serves both the XPS open-error message and the angle range message. Each time a
    ''' message is shown, the handler is added and the interval is set to six seconds before Start.
    ''' The tick handler stops the timer and removes that handler, so a message clears only once.
    ''' </summary>
    Dim MS As DispatcherTimer = New DispatcherTimer()
    ''' <summary>
    ''' Runs once per message, because the timer stops itself and drops this handler first. On the
    ''' hardness tab the status line is left blank instead of showing the hint.
    ''' </summary>
    Public Sub dispatcherTimer_Tick1(sender As Object, e As EventArgs)
        MS.Stop()
        RemoveHandler MS.Tick, AddressOf dispatcherTimer_Tick1
        If jjYY_Copy.SelectedIndex = 7 Then
            Me.TBK1D_MS.Text = ""
        Else
            Me.TBK1D_MS.Text = "提示：各值可以直接环算！"
        End If
    End Sub
    ''' <summary>
    ''' Selecting index 7 also blanks the status line when the load works, because that tab shows
    ''' the document rather than the converters. Every other tab gets the hint text back.
    ''' </summary>
    Private Sub jjYY_Copy_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles jjYY_Copy.SelectionChanged
        If jjYY_Copy.SelectedIndex = 7 Then
            ' The path "data\..." is taken from the executable's folder, not the working directory.
            ' A missing or unreadable file lands in the Catch.
            Try
                ' 打开本地XPS文档资料包 
                ' The document is opened once, the first time the hardness tab shows it.
                If DV_HS_YD.Document Is Nothing Then
                    Dim xpsDocReaderLocal As New System.Windows.Xps.Packaging.XpsDocument(AppDomain.CurrentDomain.BaseDirectory & "data\硬度对照表.xps", IO.FileAccess.Read)
                    DV_HS_YD.Document = xpsDocReaderLocal.GetFixedDocumentSequence()
                End If
                TBK1D_MS.Text = ""
            Catch ex As Exception
                TBK1D_MS.Text = "打开错误!"
                ' The error text stays for six seconds. The tick handler then blanks it while tab
                ' 7 is still selected, or restores the hint if the user has moved to another tab.
                AddHandler MS.Tick, AddressOf dispatcherTimer_Tick1
                MS.Interval = New TimeSpan(0, 0, 6)
                MS.Start()
            End Try
        Else
            Me.TBK1D_MS.Text = "提示：各值可以直接环算！"
        End If
    End Sub

    ''' <summary>
    ''' The length TextChanged handlers ignore which box fired. TB_HS_CD picks its source from
    ''' HS_CD, so each handler only has to trigger a recompute.
    ''' </summary>
    Private Sub TB_HS_CD_mm_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_CD_mm.TextChanged
        TB_HS_CD()
    End Sub

    ''' <summary>
    ''' Focus is what sets the direction of conversion. This handler makes mm the source (HS_CD =
    ''' 1), paints it white, and paints the six boxes that will be overwritten yellow. The other
    ''' length GotFocus handlers follow the same pattern for their own box.
    ''' </summary>
    Private Sub TB_HS_CD_mm_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_CD_mm.GotFocus
        HS_CD = 1
        Me.TB_HS_CD_mm.Background = Brushes.White
        Me.TB_HS_CD_cm.Background = Brushes.Yellow
        Me.TB_HS_CD_dm.Background = Brushes.Yellow
        Me.TB_HS_CD_m.Background = Brushes.Yellow
        Me.TB_HS_CD_in.Background = Brushes.Yellow
        Me.TB_HS_CD_um.Background = Brushes.Yellow
        Me.TB_HS_CD_km.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_CD_cm_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_CD_cm.GotFocus
        HS_CD = 2
        Me.TB_HS_CD_mm.Background = Brushes.Yellow
        Me.TB_HS_CD_cm.Background = Brushes.White
        Me.TB_HS_CD_dm.Background = Brushes.Yellow
        Me.TB_HS_CD_m.Background = Brushes.Yellow
        Me.TB_HS_CD_in.Background = Brushes.Yellow
        Me.TB_HS_CD_um.Background = Brushes.Yellow
        Me.TB_HS_CD_km.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_CD_dm_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_CD_dm.GotFocus
        HS_CD = 3
        Me.TB_HS_CD_mm.Background = Brushes.Yellow
        Me.TB_HS_CD_cm.Background = Brushes.Yellow
        Me.TB_HS_CD_dm.Background = Brushes.White
        Me.TB_HS_CD_m.Background = Brushes.Yellow
        Me.TB_HS_CD_in.Background = Brushes.Yellow
        Me.TB_HS_CD_um.Background = Brushes.Yellow
        Me.TB_HS_CD_km.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_CD_m_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_CD_m.GotFocus
        HS_CD = 4
        Me.TB_HS_CD_mm.Background = Brushes.Yellow
        Me.TB_HS_CD_cm.Background = Brushes.Yellow
        Me.TB_HS_CD_dm.Background = Brushes.Yellow
        Me.TB_HS_CD_m.Background = Brushes.White
        Me.TB_HS_CD_in.Background = Brushes.Yellow
        Me.TB_HS_CD_um.Background = Brushes.Yellow
        Me.TB_HS_CD_km.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_CD_um_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_CD_um.GotFocus
        HS_CD = 5
        Me.TB_HS_CD_mm.Background = Brushes.Yellow
        Me.TB_HS_CD_cm.Background = Brushes.Yellow
        Me.TB_HS_CD_dm.Background = Brushes.Yellow
        Me.TB_HS_CD_m.Background = Brushes.Yellow
        Me.TB_HS_CD_um.Background = Brushes.White
        Me.TB_HS_CD_in.Background = Brushes.Yellow
        Me.TB_HS_CD_km.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_CD_in_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_CD_in.GotFocus
        HS_CD = 6
        Me.TB_HS_CD_mm.Background = Brushes.Yellow
        Me.TB_HS_CD_cm.Background = Brushes.Yellow
        Me.TB_HS_CD_dm.Background = Brushes.Yellow
        Me.TB_HS_CD_m.Background = Brushes.Yellow
        Me.TB_HS_CD_um.Background = Brushes.Yellow
        Me.TB_HS_CD_in.Background = Brushes.White
        Me.TB_HS_CD_km.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_CD_km_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_CD_km.GotFocus
        HS_CD = 7
        Me.TB_HS_CD_mm.Background = Brushes.Yellow
        Me.TB_HS_CD_cm.Background = Brushes.Yellow
        Me.TB_HS_CD_dm.Background = Brushes.Yellow
        Me.TB_HS_CD_m.Background = Brushes.Yellow
        Me.TB_HS_CD_in.Background = Brushes.Yellow
        Me.TB_HS_CD_um.Background = Brushes.Yellow
        Me.TB_HS_CD_km.Background = Brushes.White
    End Sub

    Private Sub TB_HS_CD_cm_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_CD_cm.TextChanged
        TB_HS_CD()
    End Sub

    Private Sub TB_HS_CD_dm_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_CD_dm.TextChanged
        TB_HS_CD()
    End Sub

    Private Sub TB_HS_CD_m_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_CD_m.TextChanged
        TB_HS_CD()
    End Sub

    Private Sub TB_HS_CD_um_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_CD_um.TextChanged
        TB_HS_CD()
    End Sub

    Private Sub TB_HS_CD_in_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_CD_in.TextChanged
        TB_HS_CD()
    End Sub

    Private Sub TB_HS_CD_km_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_CD_km.TextChanged
        TB_HS_CD()
    End Sub

    ''' <summary>
    ''' The mass group uses the same focus scheme: the box that gets focus becomes the source for
    ''' TB_HS_ZL and is the only one left white.
    ''' </summary>
    Private Sub TB_HS_ZL_kg_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_ZL_kg.GotFocus
        HS_ZL = 1
        Me.TB_HS_ZL_kg.Background = Brushes.White
        Me.TB_HS_ZL_g.Background = Brushes.Yellow
        Me.TB_HS_ZL_j.Background = Brushes.Yellow
        Me.TB_HS_ZL_t.Background = Brushes.Yellow
        Me.TB_HS_ZL_lb.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_ZL_g_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_ZL_g.GotFocus
        HS_ZL = 2
        Me.TB_HS_ZL_kg.Background = Brushes.Yellow
        Me.TB_HS_ZL_g.Background = Brushes.White
        Me.TB_HS_ZL_j.Background = Brushes.Yellow
        Me.TB_HS_ZL_t.Background = Brushes.Yellow
        Me.TB_HS_ZL_lb.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_ZL_j_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_ZL_j.GotFocus
        HS_ZL = 3
        Me.TB_HS_ZL_kg.Background = Brushes.Yellow
        Me.TB_HS_ZL_g.Background = Brushes.Yellow
        Me.TB_HS_ZL_j.Background = Brushes.White
        Me.TB_HS_ZL_t.Background = Brushes.Yellow
        Me.TB_HS_ZL_lb.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_ZL_t_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_ZL_t.GotFocus
        HS_ZL = 4
        Me.TB_HS_ZL_kg.Background = Brushes.Yellow
        Me.TB_HS_ZL_g.Background = Brushes.Yellow
        Me.TB_HS_ZL_j.Background = Brushes.Yellow
        Me.TB_HS_ZL_t.Background = Brushes.White
        Me.TB_HS_ZL_lb.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_ZL_lb_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_ZL_lb.GotFocus
        HS_ZL = 5
        Me.TB_HS_ZL_kg.Background = Brushes.Yellow
        Me.TB_HS_ZL_g.Background = Brushes.Yellow
        Me.TB_HS_ZL_j.Background = Brushes.Yellow
        Me.TB_HS_ZL_t.Background = Brushes.Yellow
        Me.TB_HS_ZL_lb.Background = Brushes.White
    End Sub

    Private Sub TB_HS_ZL_kg_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_ZL_kg.TextChanged
        TB_HS_ZL()
    End Sub

    Private Sub TB_HS_ZL_g_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_ZL_g.TextChanged
        TB_HS_ZL()
    End Sub

    Private Sub TB_HS_ZL_j_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_ZL_j.TextChanged
        TB_HS_ZL()
    End Sub

    Private Sub TB_HS_ZL_t_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_ZL_t.TextChanged
        TB_HS_ZL()
    End Sub

    Private Sub TB_HS_ZL_lb_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_ZL_lb.TextChanged
        TB_HS_ZL()
    End Sub

    ''' <summary>
    ''' The volume group uses the same scheme. Note that the handler name says L while the box it
    ''' handles is TB_HS_TJ_l.
    ''' </summary>
    Private Sub TB_HS_TJ_L_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_TJ_l.GotFocus
        HS_TJ = 1
        Me.TB_HS_TJ_l.Background = Brushes.White
        Me.TB_HS_TJ_ml.Background = Brushes.Yellow
        Me.TB_HS_TJ_m3.Background = Brushes.Yellow
        Me.TB_HS_TJ_mm3.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_TJ_ml_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_TJ_ml.GotFocus
        HS_TJ = 2
        Me.TB_HS_TJ_l.Background = Brushes.Yellow
        Me.TB_HS_TJ_ml.Background = Brushes.White
        Me.TB_HS_TJ_m3.Background = Brushes.Yellow
        Me.TB_HS_TJ_mm3.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_TJ_m3_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_TJ_m3.GotFocus
        HS_TJ = 3
        Me.TB_HS_TJ_l.Background = Brushes.Yellow
        Me.TB_HS_TJ_ml.Background = Brushes.Yellow
        Me.TB_HS_TJ_m3.Background = Brushes.White
        Me.TB_HS_TJ_mm3.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_TJ_mm3_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_TJ_mm3.GotFocus
        HS_TJ = 4
        Me.TB_HS_TJ_l.Background = Brushes.Yellow
        Me.TB_HS_TJ_ml.Background = Brushes.Yellow
        Me.TB_HS_TJ_m3.Background = Brushes.Yellow
        Me.TB_HS_TJ_mm3.Background = Brushes.White
    End Sub

    Private Sub TB_HS_TJ_L_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_TJ_l.TextChanged
        TB_HS_TJ()
    End Sub

    Private Sub TB_HS_TJ_ml_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_TJ_ml.TextChanged
        TB_HS_TJ()
    End Sub

    Private Sub TB_HS_TJ_m3_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_TJ_m3.TextChanged
        TB_HS_TJ()
    End Sub

    Private Sub TB_HS_TJ_mm3_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_TJ_mm3.TextChanged
        TB_HS_TJ()
    End Sub

    ''' <summary>
    ''' The pressure group uses the same scheme: the focused box becomes the source for TB_HS_YL.
    ''' </summary>
    Private Sub TB_HS_YL_MPa_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_YL_MPa.GotFocus
        HS_YL = 1
        Me.TB_HS_YL_MPa.Background = Brushes.White
        Me.TB_HS_YL_KPa.Background = Brushes.Yellow
        Me.TB_HS_YL_Pa.Background = Brushes.Yellow
        Me.TB_HS_YL_atm.Background = Brushes.Yellow
        Me.TB_HS_YL_kgfcm2.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_YL_KPa_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_YL_KPa.GotFocus
        HS_YL = 2
        Me.TB_HS_YL_MPa.Background = Brushes.Yellow
        Me.TB_HS_YL_KPa.Background = Brushes.White
        Me.TB_HS_YL_Pa.Background = Brushes.Yellow
        Me.TB_HS_YL_atm.Background = Brushes.Yellow
        Me.TB_HS_YL_kgfcm2.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_YL_Pa_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_YL_Pa.GotFocus
        HS_YL = 3
        Me.TB_HS_YL_MPa.Background = Brushes.Yellow
        Me.TB_HS_YL_KPa.Background = Brushes.Yellow
        Me.TB_HS_YL_Pa.Background = Brushes.White
        Me.TB_HS_YL_atm.Background = Brushes.Yellow
        Me.TB_HS_YL_kgfcm2.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_YL_atm_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_YL_atm.GotFocus
        HS_YL = 4
        Me.TB_HS_YL_MPa.Background = Brushes.Yellow
        Me.TB_HS_YL_KPa.Background = Brushes.Yellow
        Me.TB_HS_YL_Pa.Background = Brushes.Yellow
        Me.TB_HS_YL_atm.Background = Brushes.White
        Me.TB_HS_YL_kgfcm2.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_YL_kgfcm2_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_YL_kgfcm2.GotFocus
        HS_YL = 5
        Me.TB_HS_YL_MPa.Background = Brushes.Yellow
        Me.TB_HS_YL_KPa.Background = Brushes.Yellow
        Me.TB_HS_YL_Pa.Background = Brushes.Yellow
        Me.TB_HS_YL_atm.Background = Brushes.Yellow
        Me.TB_HS_YL_kgfcm2.Background = Brushes.White
    End Sub

    Private Sub TB_HS_YL_MPa_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_YL_MPa.TextChanged
        TB_HS_YL()
    End Sub

    Private Sub TB_HS_YL_KPa_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_YL_KPa.TextChanged
        TB_HS_YL()
    End Sub

    Private Sub TB_HS_YL_Pa_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_YL_Pa.TextChanged
        TB_HS_YL()
    End Sub

    Private Sub TB_HS_YL_atm_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_YL_atm.TextChanged
        TB_HS_YL()
    End Sub

    Private Sub TB_HS_YL_kgfcm2_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_YL_kgfcm2.TextChanged
        TB_HS_YL()
    End Sub

    ''' <summary>
    ''' The force group uses the same scheme for its three boxes.
    ''' </summary>
    Private Sub TB_HS_L_N_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_L_N.GotFocus
        HS_L = 1
        Me.TB_HS_L_N.Background = Brushes.White
        Me.TB_HS_L_kgf.Background = Brushes.Yellow
        Me.TB_HS_L_tf.Background = Brushes.Yellow

    End Sub

    Private Sub TB_HS_L_kgf_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_L_kgf.GotFocus
        HS_L = 2
        Me.TB_HS_L_N.Background = Brushes.Yellow
        Me.TB_HS_L_kgf.Background = Brushes.White
        Me.TB_HS_L_tf.Background = Brushes.Yellow

    End Sub

    Private Sub TB_HS_L_tf_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_L_tf.GotFocus
        HS_L = 3
        Me.TB_HS_L_N.Background = Brushes.Yellow
        Me.TB_HS_L_kgf.Background = Brushes.Yellow
        Me.TB_HS_L_tf.Background = Brushes.White

    End Sub

    Private Sub TB_HS_L_N_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_L_N.TextChanged
        TB_HS_L()
    End Sub

    Private Sub TB_HS_L_kgf_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_L_kgf.TextChanged
        TB_HS_L()
    End Sub

    Private Sub TB_HS_L_tf_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_L_tf.TextChanged
        TB_HS_L()
    End Sub

    ''' <summary>
    ''' Mode 1 makes the decimal-degrees box the source. TB_HS_JD then splits it into whole degrees,
    ''' minutes and seconds and also fills the radian box.
    ''' </summary>
    Private Sub TB_HS_JD_10D_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_JD_10D.GotFocus
        HS_JD = 1
        Me.TB_HS_JD_10D.Background = Brushes.White
        Me.TB_HS_JD_d.Background = Brushes.Yellow
        Me.TB_HS_JD_f.Background = Brushes.Yellow
        Me.TB_HS_JD_m.Background = Brushes.Yellow
        Me.TB_HS_JD_rad.Background = Brushes.Yellow
    End Sub

    ''' <summary>
    ''' The d, f and m boxes all set mode 2 and all stay white, because TB_HS_JD reads the three of
    ''' them together as one input. Focusing any one of them gives the same result.
    ''' </summary>
    Private Sub TB_HS_JD_D_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_JD_d.GotFocus
        HS_JD = 2
        Me.TB_HS_JD_10D.Background = Brushes.Yellow
        Me.TB_HS_JD_d.Background = Brushes.White
        Me.TB_HS_JD_f.Background = Brushes.White
        Me.TB_HS_JD_m.Background = Brushes.White
        Me.TB_HS_JD_rad.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_JD_f_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_JD_f.GotFocus
        HS_JD = 2
        Me.TB_HS_JD_10D.Background = Brushes.Yellow
        Me.TB_HS_JD_d.Background = Brushes.White
        Me.TB_HS_JD_f.Background = Brushes.White
        Me.TB_HS_JD_m.Background = Brushes.White
        Me.TB_HS_JD_rad.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_JD_m_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_JD_m.GotFocus
        HS_JD = 2
        Me.TB_HS_JD_10D.Background = Brushes.Yellow
        Me.TB_HS_JD_d.Background = Brushes.White
        Me.TB_HS_JD_f.Background = Brushes.White
        Me.TB_HS_JD_m.Background = Brushes.White
        Me.TB_HS_JD_rad.Background = Brushes.Yellow
    End Sub

    ''' <summary>
    ''' Mode 5 makes radians the source. TB_HS_JD converts it to decimal degrees first and then
    ''' splits that value the same way mode 1 does.
    ''' </summary>
    Private Sub TB_HS_JD_rad_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_JD_rad.GotFocus
        HS_JD = 5
        Me.TB_HS_JD_10D.Background = Brushes.Yellow
        Me.TB_HS_JD_d.Background = Brushes.Yellow
        Me.TB_HS_JD_f.Background = Brushes.Yellow
        Me.TB_HS_JD_m.Background = Brushes.Yellow
        Me.TB_HS_JD_rad.Background = Brushes.White
    End Sub

    Private Sub TB_HS_JD_10D_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_JD_10D.TextChanged
        TB_HS_JD()
    End Sub

    Private Sub TB_HS_JD_d_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_JD_d.TextChanged
        TB_HS_JD()
    End Sub

    Private Sub TB_HS_JD_f_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_JD_f.TextChanged
        TB_HS_JD()
    End Sub

    Private Sub TB_HS_JD_m_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_JD_m.TextChanged
        TB_HS_JD()
    End Sub

    Private Sub TB_HS_JD_rad_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_JD_rad.TextChanged
        TB_HS_JD()
    End Sub

    ''' <summary>
    ''' The speed group uses the same scheme for its three boxes.
    ''' </summary>
    Private Sub TB_HS_SD_ms_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_SD_ms.GotFocus
        HS_SD = 1
        Me.TB_HS_SD_ms.Background = Brushes.White
        Me.TB_HS_SD_kmh.Background = Brushes.Yellow
        Me.TB_HS_SD_mms.Background = Brushes.Yellow
    End Sub

    Private Sub TB_HS_SD_kmh_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_SD_kmh.GotFocus
        HS_SD = 2
        Me.TB_HS_SD_ms.Background = Brushes.Yellow
        Me.TB_HS_SD_kmh.Background = Brushes.White
        Me.TB_HS_SD_mms.Background = Brushes.Yellow

    End Sub

    Private Sub TB_HS_SD_mms_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_HS_SD_mms.GotFocus
        HS_SD = 3
        Me.TB_HS_SD_ms.Background = Brushes.Yellow
        Me.TB_HS_SD_kmh.Background = Brushes.Yellow
        Me.TB_HS_SD_mms.Background = Brushes.White
    End Sub

    Private Sub TB_HS_SD_ms_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_SD_ms.TextChanged
        TB_HS_SD()
    End Sub

    Private Sub TB_HS_SD_kmh_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_SD_kmh.TextChanged
        TB_HS_SD()
    End Sub

    Private Sub TB_HS_SD_mms_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_HS_SD_mms.TextChanged
        TB_HS_SD()
    End Sub
    ''' <summary>
    ''' Each branch reads the source box's Text and uses it directly in arithmetic, so the string is
    ''' converted to Double by late binding under the current culture. An empty or non-numeric
    ''' source throws, the empty Catch swallows the error, and the other boxes keep their old
    ''' values. Each write fires that box's TextChanged, which calls this routine again. Because
    ''' HS_CD still names the focused box, those calls recompute from the same source.
    ''' </summary>
    Sub TB_HS_CD()
        Try
            ' Example: mm = 25.4 gives cm 2.54, dm 0.254, m 0.0254, um 25400, in 1 and km
            ' 0.0000254.
            If HS_CD = 1 Then
                Me.TB_HS_CD_cm.Text = Me.TB_HS_CD_mm.Text / 10
                Me.TB_HS_CD_dm.Text = Me.TB_HS_CD_mm.Text / 100
                Me.TB_HS_CD_m.Text = Me.TB_HS_CD_mm.Text / 1000
                Me.TB_HS_CD_um.Text = Me.TB_HS_CD_mm.Text * 1000
                Me.TB_HS_CD_in.Text = Me.TB_HS_CD_mm.Text / 25.4
                Me.TB_HS_CD_km.Text = Me.TB_HS_CD_mm.Text / 1000000
            ElseIf HS_CD = 2 Then
                Me.TB_HS_CD_mm.Text = Me.TB_HS_CD_cm.Text * 10
                Me.TB_HS_CD_dm.Text = Me.TB_HS_CD_cm.Text / 10
                Me.TB_HS_CD_m.Text = Me.TB_HS_CD_cm.Text / 100
                Me.TB_HS_CD_um.Text = Me.TB_HS_CD_cm.Text * 10000
                Me.TB_HS_CD_in.Text = Me.TB_HS_CD_cm.Text / 2.54
                Me.TB_HS_CD_km.Text = Me.TB_HS_CD_cm.Text / 100000
            ElseIf HS_CD = 3 Then
                Me.TB_HS_CD_mm.Text = Me.TB_HS_CD_dm.Text * 100
                Me.TB_HS_CD_cm.Text = Me.TB_HS_CD_dm.Text * 10
                Me.TB_HS_CD_m.Text = Me.TB_HS_CD_dm.Text / 10
                Me.TB_HS_CD_um.Text = Me.TB_HS_CD_dm.Text * 100000
                Me.TB_HS_CD_in.Text = Me.TB_HS_CD_dm.Text / ((2.54) / 10)
                Me.TB_HS_CD_km.Text = Me.TB_HS_CD_dm.Text / 10000
            ElseIf HS_CD = 4 Then
                Me.TB_HS_CD_mm.Text = Me.TB_HS_CD_m.Text * 1000
                Me.TB_HS_CD_cm.Text = Me.TB_HS_CD_m.Text * 100
                Me.TB_HS_CD_dm.Text = Me.TB_HS_CD_m.Text * 10
                Me.TB_HS_CD_um.Text = Me.TB_HS_CD_m.Text * 1000000
                Me.TB_HS_CD_in.Text = Me.TB_HS_CD_m.Text / ((2.54) / 100)
                Me.TB_HS_CD_km.Text = Me.TB_HS_CD_m.Text / 1000
            ElseIf HS_CD = 5 Then
                ' The um, in and km branches use Val instead of implicit conversion. Val reads
                ' only the leading number and always uses '.' as the decimal mark: "12abc" gives
                ' 12, and an empty box gives 0. So clearing one of these three boxes writes 0 to
                ' the others instead of leaving them unchanged.
                Me.TB_HS_CD_mm.Text = Val(Me.TB_HS_CD_um.Text) / 1000
                Me.TB_HS_CD_cm.Text = Val(Me.TB_HS_CD_um.Text) / 10000
                Me.TB_HS_CD_dm.Text = Val(Me.TB_HS_CD_um.Text) / 100000
                Me.TB_HS_CD_m.Text = Val(Me.TB_HS_CD_um.Text) / 1000000
                ' 254 * 10 * 10 = 25400 um per inch, so um = 50800 gives in = 2.
                Me.TB_HS_CD_in.Text = Val(Me.TB_HS_CD_um.Text) / (254 * 10 * 10)
                Me.TB_HS_CD_km.Text = Val(Me.TB_HS_CD_um.Text) / 1000000000
            ElseIf HS_CD = 6 Then
                Me.TB_HS_CD_mm.Text = Val(Me.TB_HS_CD_in.Text) * 25.4
                Me.TB_HS_CD_cm.Text = Val(Me.TB_HS_CD_in.Text) * 2.54
                Me.TB_HS_CD_dm.Text = Val(Me.TB_HS_CD_in.Text) * (25.4 / 100)
                Me.TB_HS_CD_m.Text = Val(Me.TB_HS_CD_in.Text) * (25.4 / 1000)
                Me.TB_HS_CD_um.Text = Val(Me.TB_HS_CD_in.Text) * (25400)
                ' 0.0000254 km per inch, the same factor the km branch divides by. For example, in
                ' = 100000 gives km = 2.54.
                Me.TB_HS_CD_km.Text = Val(Me.TB_HS_CD_in.Text) * 0.0000254
            ElseIf HS_CD = 7 Then
                Me.TB_HS_CD_mm.Text = Val(Me.TB_HS_CD_km.Text) * (1000 * 1000)
                Me.TB_HS_CD_cm.Text = Val(Me.TB_HS_CD_km.Text) * (1000 * 100)
                Me.TB_HS_CD_dm.Text = Val(Me.TB_HS_CD_km.Text) * (1000 * 10)
                Me.TB_HS_CD_m.Text = Val(Me.TB_HS_CD_km.Text) * (1000)
                Me.TB_HS_CD_um.Text = Val(Me.TB_HS_CD_km.Text) * (1000 * 1000 * 1000)
                Me.TB_HS_CD_in.Text = Val(Me.TB_HS_CD_km.Text) / 0.0000254
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same late-bound conversion and silent Catch as TB_HS_CD. Every factor is fixed
    ''' relative to kg: g = 1000, j = 2, t = 0.001, lb = 2.20462 per kg. For example, kg = 3 gives g
    ''' 3000, j 6, t 0.003 and lb 6.61386.
    ''' </summary>
    Sub TB_HS_ZL()
        Try
            If HS_ZL = 1 Then
                Me.TB_HS_ZL_g.Text = Me.TB_HS_ZL_kg.Text * (1000)
                Me.TB_HS_ZL_j.Text = Me.TB_HS_ZL_kg.Text * 2
                Me.TB_HS_ZL_t.Text = Me.TB_HS_ZL_kg.Text * 0.001
                Me.TB_HS_ZL_lb.Text = Me.TB_HS_ZL_kg.Text * 2.20462
            ElseIf HS_ZL = 2 Then
                Me.TB_HS_ZL_kg.Text = Me.TB_HS_ZL_g.Text / (1000)
                Me.TB_HS_ZL_j.Text = Me.TB_HS_ZL_g.Text * 0.002
                Me.TB_HS_ZL_t.Text = Me.TB_HS_ZL_g.Text * 0.000001
                Me.TB_HS_ZL_lb.Text = Me.TB_HS_ZL_g.Text * 0.00220462
            ElseIf HS_ZL = 3 Then
                ' j is always half a kg, so j = 10 gives kg 5, g 5000, t 0.005 and lb 11.0231.
                Me.TB_HS_ZL_kg.Text = Me.TB_HS_ZL_j.Text * 0.5
                Me.TB_HS_ZL_g.Text = Me.TB_HS_ZL_j.Text * 500
                Me.TB_HS_ZL_t.Text = Me.TB_HS_ZL_j.Text * 0.0005
                Me.TB_HS_ZL_lb.Text = Me.TB_HS_ZL_j.Text * 1.10231
            ElseIf HS_ZL = 4 Then
                Me.TB_HS_ZL_kg.Text = Me.TB_HS_ZL_t.Text * 1000
                Me.TB_HS_ZL_g.Text = Me.TB_HS_ZL_t.Text * 1000000
                Me.TB_HS_ZL_j.Text = Me.TB_HS_ZL_t.Text * 2000
                Me.TB_HS_ZL_lb.Text = Me.TB_HS_ZL_t.Text * 2204.62
            ElseIf HS_ZL = 5 Then
                Me.TB_HS_ZL_kg.Text = Me.TB_HS_ZL_lb.Text / 2.20462
                Me.TB_HS_ZL_g.Text = Me.TB_HS_ZL_lb.Text / 0.00220462
                ' j is reached through kg: lb 2.20462 gives kg 1, and 1 * 2 gives j 2.
                Me.TB_HS_ZL_j.Text = Me.TB_HS_ZL_lb.Text / 2.20462 * 2
                Me.TB_HS_ZL_t.Text = Me.TB_HS_ZL_lb.Text / 2204.62
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same late-bound conversion as the other groups, and a non-numeric source leaves the
    ''' boxes unchanged. For example, l = 2 gives ml 2000, m3 0.002 and mm3 2000000. The m3 and mm3
    ''' branches are exact inverses of each other through 10^9.
    ''' </summary>
    Sub TB_HS_TJ()
        Try
            If HS_TJ = 1 Then
                Me.TB_HS_TJ_ml.Text = Me.TB_HS_TJ_l.Text * 1000
                Me.TB_HS_TJ_m3.Text = Me.TB_HS_TJ_l.Text * 0.001
                Me.TB_HS_TJ_mm3.Text = Me.TB_HS_TJ_l.Text * 1000000
            ElseIf HS_TJ = 2 Then
                Me.TB_HS_TJ_l.Text = Me.TB_HS_TJ_ml.Text / 1000
                Me.TB_HS_TJ_m3.Text = Me.TB_HS_TJ_ml.Text * 0.000001
                Me.TB_HS_TJ_mm3.Text = Me.TB_HS_TJ_ml.Text * 1000
            ElseIf HS_TJ = 3 Then
                Me.TB_HS_TJ_l.Text = Me.TB_HS_TJ_m3.Text * 1000
                Me.TB_HS_TJ_ml.Text = Me.TB_HS_TJ_m3.Text * 1000000
                Me.TB_HS_TJ_mm3.Text = Me.TB_HS_TJ_m3.Text * 1000000000
            ElseIf HS_TJ = 4 Then
                Me.TB_HS_TJ_l.Text = Me.TB_HS_TJ_mm3.Text / 1000000
                Me.TB_HS_TJ_ml.Text = Me.TB_HS_TJ_mm3.Text / 1000
                Me.TB_HS_TJ_m3.Text = Me.TB_HS_TJ_mm3.Text / 1000000000
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pa is the common base: MPa = 10^6 Pa, KPa = 10^3 Pa, atm = 101325 Pa, and kgfcm2 = 98066.5
    ''' Pa. For example, MPa = 0.5 gives KPa 500, Pa 500000, atm about 4.9346 and kgfcm2 about
    ''' 5.0986.
    ''' </summary>
    Sub TB_HS_YL()
        Try
            If HS_YL = 1 Then
                Me.TB_HS_YL_KPa.Text = Me.TB_HS_YL_MPa.Text * 1000
                Me.TB_HS_YL_Pa.Text = Me.TB_HS_YL_MPa.Text * 1000000
                Me.TB_HS_YL_atm.Text = Me.TB_HS_YL_MPa.Text * 9.86923
                Me.TB_HS_YL_kgfcm2.Text = Me.TB_HS_YL_MPa.Text * 10.197162
            ElseIf HS_YL = 2 Then
                Me.TB_HS_YL_MPa.Text = Me.TB_HS_YL_KPa.Text / 1000
                Me.TB_HS_YL_Pa.Text = Me.TB_HS_YL_KPa.Text * 1000
                Me.TB_HS_YL_atm.Text = Me.TB_HS_YL_KPa.Text * 0.00986923
                Me.TB_HS_YL_kgfcm2.Text = Me.TB_HS_YL_KPa.Text * 0.01019716
            ElseIf HS_YL = 3 Then
                Me.TB_HS_YL_MPa.Text = Me.TB_HS_YL_Pa.Text / 1000000
                Me.TB_HS_YL_KPa.Text = Me.TB_HS_YL_Pa.Text / 1000
                Me.TB_HS_YL_atm.Text = Me.TB_HS_YL_Pa.Text * 0.00000986923266
                Me.TB_HS_YL_kgfcm2.Text = Me.TB_HS_YL_Pa.Text * 0.000010197162
            ElseIf HS_YL = 4 Then
                ' atm = 2 gives MPa 0.20265, KPa 202.65, Pa 202650 and kgfcm2 about 2.0665.
                Me.TB_HS_YL_MPa.Text = Me.TB_HS_YL_atm.Text * 0.101325
                Me.TB_HS_YL_KPa.Text = Me.TB_HS_YL_atm.Text * 101.325
                Me.TB_HS_YL_Pa.Text = Me.TB_HS_YL_atm.Text * 101325
                Me.TB_HS_YL_kgfcm2.Text = Me.TB_HS_YL_atm.Text * 1.03322744
            ElseIf HS_YL = 5 Then
                ' kgfcm2 = 10 gives MPa 0.980665, KPa 980.665, Pa 980665 and atm about 9.6784.
                Me.TB_HS_YL_MPa.Text = Me.TB_HS_YL_kgfcm2.Text * 0.0980665
                Me.TB_HS_YL_KPa.Text = Me.TB_HS_YL_kgfcm2.Text * 98.0665
                Me.TB_HS_YL_Pa.Text = Me.TB_HS_YL_kgfcm2.Text * 98066.5
                Me.TB_HS_YL_atm.Text = Me.TB_HS_YL_kgfcm2.Text * 0.96784111
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' kgf = 9.80665 N and tf = 1000 kgf. For example, kgf = 500 gives N 4903.325 and tf 0.5, and N
    ''' = 9806.65 gives kgf about 1000 and tf about 1.
    ''' </summary>
    Sub TB_HS_L()
        Try
            If HS_L = 1 Then
                Me.TB_HS_L_kgf.Text = Me.TB_HS_L_N.Text * 0.10197162
                Me.TB_HS_L_tf.Text = Me.TB_HS_L_N.Text * 0.00010197
            ElseIf HS_L = 2 Then
                Me.TB_HS_L_N.Text = Me.TB_HS_L_kgf.Text * 9.80665
                Me.TB_HS_L_tf.Text = Me.TB_HS_L_kgf.Text * (1 / 1000)
            ElseIf HS_L = 3 Then
                Me.TB_HS_L_N.Text = Me.TB_HS_L_tf.Text * (9.80665 * 1000)
                Me.TB_HS_L_kgf.Text = Me.TB_HS_L_tf.Text * 1000
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mode 1 splits decimal degrees into degrees, minutes and seconds plus radians. Mode 2 joins
    ''' degrees, minutes and seconds back into decimal degrees and radians. Mode 5 starts from
    ''' radians. Int floors rather than truncating, so -1.5 shows as d -2 with f 30, because the
    ''' fraction -1.5 - (-2) is 0.5.
    ''' </summary>
    Sub TB_HS_JD()
        Try
            If HS_JD = 1 Then
                Me.TB_HS_JD_d.Text = Int(Me.TB_HS_JD_10D.Text)
                ' The fraction is first rounded to four places by FormatNumber. Its string result
                ' is then multiplied, which converts it back to a number. For example, 12.3456 has
                ' fraction 0.3456, times 60 is 20.736, so f = 20.
                Me.TB_HS_JD_f.Text = Int(FormatNumber(Me.TB_HS_JD_10D.Text - Int(Me.TB_HS_JD_10D.Text), 4) * 60)
                ' Seconds are the fractional part of the minutes times 60, floored. Continuing
                ' 12.3456: 20.736 - 20 = 0.736, times 60 is 44.16, so m = 44. Because the fraction
                ' is rounded to four places, seconds can differ from an exact split by up to about
                ' a third of a second.
                Me.TB_HS_JD_m.Text = Int((FormatNumber((Me.TB_HS_JD_10D.Text - Int(Me.TB_HS_JD_10D.Text)), 4) * 60 - Int(FormatNumber((Me.TB_HS_JD_10D.Text - Int(Me.TB_HS_JD_10D.Text)), 4) * 60)) * 60)
                Me.TB_HS_JD_rad.Text = Me.TB_HS_JD_10D.Text * Pi / 180
            ElseIf HS_JD = 2 Then
                ' All three boxes must hold numbers. An empty one throws on this comparison and
                ' nothing updates. Minutes or seconds of 60 or more are refused.
                If Me.TB_HS_JD_f.Text >= 60 Or Me.TB_HS_JD_m.Text >= 60 Then
                    TBK1D_MS.Text = "分、秒 请输入小于60值！"
                    AddHandler MS.Tick, AddressOf dispatcherTimer_Tick1
                    MS.Interval = New TimeSpan(0, 0, 6)
                    MS.Start()
                Else
                    Me.TBK1D_MS.Text = "提示：各值可以直接环算！"
                    ' Here + with a string operand and a Double does numeric addition, not
                    ' concatenation. For example, d 30, f 30 and m 0 give 30 + 0.5 + 0 = 30.5, and
                    ' the next line gives 30.5 * Pi / 180 ≈ 0.5323 rad. Each valid edit also puts
                    ' the hint text back on the status line.
                    Me.TB_HS_JD_10D.Text = Me.TB_HS_JD_d.Text + Me.TB_HS_JD_f.Text / 60 + Me.TB_HS_JD_m.Text / 3600
                    Me.TB_HS_JD_rad.Text = (Me.TB_HS_JD_d.Text + Me.TB_HS_JD_f.Text / 60 + Me.TB_HS_JD_m.Text / 3600) * Pi / 180
                End If
            ElseIf HS_JD = 5 Then
                ' Writing the decimal-degrees box first lets the next three lines reuse the mode 1
                ' split on the text just written. For example, rad 0.5323 gives about 30.4985°, so
                ' d = 30.
                Me.TB_HS_JD_10D.Text = Me.TB_HS_JD_rad.Text / Pi * 180
                Me.TB_HS_JD_d.Text = Int(Me.TB_HS_JD_10D.Text)
                Me.TB_HS_JD_f.Text = Int(FormatNumber(Me.TB_HS_JD_10D.Text - Int(Me.TB_HS_JD_10D.Text), 4) * 60)
                Me.TB_HS_JD_m.Text = Int((FormatNumber((Me.TB_HS_JD_10D.Text - Int(Me.TB_HS_JD_10D.Text)), 4) * 60 - Int(FormatNumber((Me.TB_HS_JD_10D.Text - Int(Me.TB_HS_JD_10D.Text)), 4) * 60)) * 60)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same late-bound conversion and silent Catch as the other groups. m/s is the base:
    ''' km/h = m/s * 3.6 and mm/s = m/s * 1000. For example, ms = 2.5 gives kmh 9 and mms 2500.
    ''' </summary>
    Sub TB_HS_SD()
        Try
            If HS_SD = 1 Then
                Me.TB_HS_SD_kmh.Text = Me.TB_HS_SD_ms.Text * 3.6
                Me.TB_HS_SD_mms.Text = Me.TB_HS_SD_ms.Text * 1000
            ElseIf HS_SD = 2 Then
                Me.TB_HS_SD_ms.Text = Me.TB_HS_SD_kmh.Text / 3.6
                ' Dividing by 0.0036 is the same as multiplying by 1000 / 3.6, so kmh 36 gives ms
                ' 10 and mms 10000.
                Me.TB_HS_SD_mms.Text = Me.TB_HS_SD_kmh.Text / 0.0036
            ElseIf HS_SD = 3 Then
                Me.TB_HS_SD_ms.Text = Me.TB_HS_SD_mms.Text / 1000
                ' mms 5000 gives ms 5 and kmh 18.
                Me.TB_HS_SD_kmh.Text = Me.TB_HS_SD_mms.Text * 0.0036
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
