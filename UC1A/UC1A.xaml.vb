' Turns typed dimensions into a volume, weight and price for either a round bar (entered as an
' area or as an outer and optional inner diameter, plus a length) or a rectangular block. Every
' input box's TextChanged handler calls JJ_JS, which parses all the boxes and then runs M_jj_y or
' M_jj_f depending on jj_BO. Either one fills the three *_GC numbers, and gc turns those into
' display strings. The round-bar branch depends on TBX1A2_CD, which is set by whichever diameter
' or area box last got focus. The MD, DJ and BZ boxes are restored from the current user's
' registry on load and saved back on unload.
Imports Microsoft.Win32
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media

Public Class UserControl1
    ''' <summary>
    ''' Parsed box values in mm, plus the three computed results: jj_tz_GC is volume in cm³,
    ''' jj_zl_GC is weight in kg, and jj_jg_GC is price.
    ''' </summary>
    Dim jj_y_S, jj_y_D, jj_y_L, jj_MD, jj_DJ, jj_BZ, jj_f_L, jj_f_W, jj_f_H, JG_YG_d2, jj_tz_GC, jj_jg_GC, jj_zl_GC As Double
    Dim jj_JG, jj_TZ, jj_ZL As String
    Dim jj_BO As Boolean
    ''' <summary>
    ''' Zero until a round-bar box gets focus, and in that state M_jj_y runs no branch, so volume
    ''' and price keep their earlier values.
    ''' </summary>
    Dim TBX1A2_CD As Integer
    Dim Pi As Double = Math.PI
    Dim BO1A1_D2 As Boolean

    Private Sub TB_jj_y_S_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_jj_y_S.TextChanged
        JJ_JS()
    End Sub

    Dim BO1A1_S As Boolean

    Private Sub TB_jj_y_d_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_jj_y_d.TextChanged
        JJ_JS()
    End Sub

    Private Sub TB_JG_YG_d2_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_JG_YG_d2.TextChanged
        JJ_JS()
    End Sub

    Private Sub TB_jj_y_L_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_jj_y_L.TextChanged
        JJ_JS()
    End Sub

    Private Sub TB_jj_md_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_jj_md.TextChanged
        JJ_JS()
    End Sub

    Private Sub TB_jj_dj_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_jj_dj.TextChanged
        JJ_JS()
    End Sub

    Private Sub TB_jj_bz_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_jj_bz.TextChanged
        JJ_JS()
    End Sub

    Private Sub TB_jj_f_L_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_jj_f_L.TextChanged
        JJ_JS()
    End Sub

    Private Sub TB_jj_f_W_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_jj_f_W.TextChanged
        JJ_JS()
    End Sub

    Private Sub TB_jj_f_H_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_jj_f_H.TextChanged
        JJ_JS()
    End Sub
    ''' <summary>
    ''' Val reads only a leading number, so empty or non-numeric text becomes 0 rather than raising
    ''' an error.
    ''' </summary>
    Public Sub JJ_JS()
        jj_y_S = Val(TB_jj_y_S.Text)
        jj_y_D = Val(TB_jj_y_d.Text)
        jj_y_L = Val(TB_jj_y_L.Text)
        jj_MD = Val(TB_jj_md.Text)
        jj_DJ = Val(TB_jj_dj.Text)
        jj_BZ = Val(TB_jj_bz.Text)
        jj_f_L = Val(TB_jj_f_L.Text)
        jj_f_W = Val(TB_jj_f_W.Text)
        jj_f_H = Val(TB_jj_f_H.Text)
        JG_YG_d2 = Val(TB_JG_YG_d2.Text)
        ' jj_BO starts False, so the block formula is used until the selector picks index 0.
        If jj_BO = True Then
            Call M_jj_y()
        Else : Call M_jj_f()
        End If
        TB_jj_jg.Text = jj_JG
        LB_JJ_TZ.Content = jj_TZ
        LB_JJ_ZL.Content = jj_ZL
    End Sub
    ''' <summary>
    ''' Area and diameter are two views of one cross-section: the box the user is typing in drives
    ''' the calculation, and the other box is overwritten with the derived value. Writing that box
    ''' raises its TextChanged handler, which calls JJ_JS again.
    ''' </summary>
    Public Sub M_jj_y()
        If TBX1A2_CD = 1 Then
            ' Area S=100 mm² and L=1000 mm give 100 cm³.
            jj_tz_GC = jj_y_S * jj_y_L / 1000
            jj_jg_GC = jj_y_S * jj_y_L * jj_MD * jj_DJ / 1000 ^ 2 * jj_BZ
            TB_jj_y_d.Text = FormatNumber(Math.Sqrt(jj_y_S / Pi) * 2, 4, TriState.True)
        ElseIf TBX1A2_CD = 2 Then
            ' Ring area between outer and inner diameter: D=20 and d2=0 give π·100 ≈ 314.16 mm²,
            ' and with L=100 that is about 31.42 cm³.
            jj_tz_GC = jj_y_L * (Pi * ((jj_y_D / 2) ^ 2 - (JG_YG_d2 / 2) ^ 2)) / 1000
            jj_jg_GC = jj_tz_GC * jj_MD * jj_DJ / 1000 * jj_BZ
            TB_jj_y_S.Text = FormatNumber(Pi * (jj_y_D / 2) ^ 2, 4, TriState.True)
        End If
        ' Each branch comes down to weight × DJ × BZ for price: 100 cm³ at MD=7.85 weighs 0.785
        ' kg.
        jj_zl_GC = jj_tz_GC * jj_MD / 1000
        Call gc()
    End Sub
    Public Sub M_jj_f()
        ' The same pipeline applied to L×W×H in mm³, divided by 1000 to give cm³.
        jj_jg_GC = jj_f_L * jj_f_W * jj_f_H * jj_MD * jj_DJ * jj_BZ / (1000 ^ 2)
        jj_tz_GC = jj_f_L * jj_f_W * jj_f_H / 1000
        jj_zl_GC = jj_tz_GC * jj_MD / 1000
        Call gc()
    End Sub

    ''' <summary>
    ''' Picks the number of decimals by magnitude, so small prices keep their significant digits.
    ''' For example, a price of 7.85 falls in the (1, 100] band and is shown with 3 decimals. Exact
    ''' zero gets its own text, while negative values and positive values at or below 1e-5 get the
    ''' too-small message.
    ''' </summary>
    Public Sub gc()
        If jj_jg_GC > 10 ^ 11 Then
            jj_JG = "超出计算范围！"
        ElseIf jj_jg_GC > 100 Then
            jj_JG = FormatCurrency(jj_jg_GC, 2, TriState.True) & "元"
        ElseIf jj_jg_GC > 1 Then
            jj_JG = FormatCurrency(jj_jg_GC, 3, TriState.True) & "元"
        ElseIf jj_jg_GC > 1 / 10 Then
            jj_JG = FormatCurrency(jj_jg_GC, 4, TriState.True) & "元"
        ElseIf jj_jg_GC > 1 / 10 ^ 5 Then
            jj_JG = FormatCurrency(jj_jg_GC, 5, TriState.True) & "元"
        ElseIf jj_jg_GC = 0 Then
            jj_JG = "0元"
        Else : jj_JG = "计算值过小！"
        End If

        If jj_tz_GC > 10 ^ 11 Then
            jj_TZ = "体质：超出计算范围！"
        ElseIf jj_tz_GC > 100 Then
            jj_TZ = "体质：" & FormatNumber(jj_tz_GC, 1, TriState.True) & " (cm³)"
        ElseIf jj_tz_GC > 1 / 10 ^ 5 Then
            jj_TZ = "体质：" & FormatNumber(jj_tz_GC, 4, TriState.True) & " (cm³)"
        ElseIf jj_tz_GC = 0 Then
            jj_TZ = "体质：0 (cm³)"
        Else : jj_TZ = "体质：计算值过小！"
        End If

        If jj_zl_GC > 10 ^ 11 Then
            jj_ZL = "重量：超出计算范围！"
        ElseIf jj_zl_GC > 100 Then
            jj_ZL = "重量：" & FormatNumber(jj_zl_GC, 1, TriState.True) & " (kg)"
        ElseIf jj_zl_GC > 1 / 10 ^ 5 Then
            jj_ZL = "重量：" & FormatNumber(jj_zl_GC, 4, TriState.True) & " (kg)"
        ElseIf jj_zl_GC = 0 Then
            jj_ZL = "重量：0 (kg)"
        Else : jj_ZL = "重量：计算值过小！"
        End If
    End Sub

    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)
        ' If the subkey is missing, OpenSubKey returns Nothing, so the first GetValue throws and
        ' the Catch leaves the boxes unchanged.
        Dim Regi2 As RegistryKey = Registry.CurrentUser
        Regi2 = Regi2.OpenSubKey("Software\R\Rmd 3.0", True)
        Try
            TB_jj_dj.Text = Regi2.GetValue("JJ_DJ")
            TB_jj_md.Text = Regi2.GetValue("JJ_MD")
            TB_jj_bz.Text = Regi2.GetValue("JJ_BZ")
            Regi2.Close()
        Catch Err As Exception
        End Try
    End Sub

    Private Sub UserControl_Unloaded(sender As Object, e As RoutedEventArgs)
        Try
            ' Registry.SetValue creates the key when it is absent, and it stores each box's text
            ' as a string.
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\R\Rmd 3.0", "JJ_DJ", TB_jj_dj.Text)
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\R\Rmd 3.0", "JJ_MD", TB_jj_md.Text)
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\R\Rmd 3.0", "JJ_BZ", TB_jj_bz.Text)
        Catch Err As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Typing in the area box makes it the driver (mode 1), and the yellow background marks the
    ''' diameter box as the computed one.
    ''' </summary>
    Private Sub TB_jj_y_S_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_jj_y_S.GotFocus
        TBX1A2_CD = 1
        TB_jj_y_S.Background = Brushes.White
        TB_jj_y_d.Background = Brushes.Yellow
    End Sub

    Private Sub TB_jj_y_d_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_jj_y_d.GotFocus
        TBX1A2_CD = 2
        TB_jj_y_d.Background = Brushes.White
        TB_jj_y_S.Background = Brushes.Yellow
    End Sub

    ''' <summary>
    ''' An inner diameter only makes sense with the outer-diameter formula, so it also selects mode
    ''' 2.
    ''' </summary>
    Private Sub TB_JG_YG_d2_GotFocus(sender As Object, e As RoutedEventArgs) Handles TB_JG_YG_d2.GotFocus
        TBX1A2_CD = 2
        TB_jj_y_d.Background = Brushes.White
        TB_jj_y_S.Background = Brushes.Yellow
    End Sub

    ''' <summary>
    ''' Toggles between showing the inner-diameter input and showing the area input, since the area
    ''' box is hidden while d2 is in use. Switching back resets d2 to 0, which reduces the ring
    ''' formula to a solid circle, and that write triggers a recompute.
    ''' </summary>
    Private Sub TBK1A1_D2_MouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs) Handles TBK1A1_D2.MouseLeftButtonDown
        If BO1A1_D2 = False Then
            TB_JG_YG_d2.Visibility = Windows.Visibility.Visible
            Me._0_Copy9.Visibility = Windows.Visibility.Visible
            Me._0_Copy8.Visibility = Windows.Visibility.Hidden
            TB_jj_y_S.Visibility = Windows.Visibility.Hidden
            LB_JG_S.Visibility = Windows.Visibility.Hidden
            LB_JG_D2.Visibility = Windows.Visibility.Visible
            TBK1A1_D2.Text = "╳ 内径(mm)"
            TBK1A1_S.Text = "√ 面积(mm²)"
            TBK1A1_S.Foreground = Brushes.Blue
            BO1A1_D2 = True
        Else
            TB_JG_YG_d2.Visibility = Windows.Visibility.Hidden
            Me._0_Copy9.Visibility = Windows.Visibility.Hidden
            Me._0_Copy8.Visibility = Windows.Visibility.Visible
            TB_jj_y_S.Visibility = Windows.Visibility.Visible
            LB_JG_S.Visibility = Windows.Visibility.Visible
            LB_JG_D2.Visibility = Windows.Visibility.Hidden
            TBK1A1_D2.Text = "√ 内径(mm)"
            TBK1A1_S.Text = "   面积(mm²)"
            TBK1A1_S.Foreground = Brushes.Black
            TB_JG_YG_d2.Text = 0
            BO1A1_D2 = False
        End If
    End Sub

    ''' <summary>
    ''' Index 0 selects the round-bar formula and index 1 selects the block formula. Any other index
    ''' changes nothing and does not recompute.
    ''' </summary>
    Private Sub JjYY_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles jjYY.SelectionChanged
        If jjYY.SelectedIndex = 0 Then
            jj_BO = True
            Call JJ_JS()
        ElseIf jjYY.SelectedIndex = 1 Then
            jj_BO = False
            Call JJ_JS()
        End If
    End Sub

    ''' <summary>
    ''' Always returns to the area-visible state, without toggling, and clears the inner diameter.
    ''' </summary>
    Private Sub TextBlock_MouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs)
        TB_JG_YG_d2.Visibility = Windows.Visibility.Hidden
        Me._0_Copy9.Visibility = Windows.Visibility.Hidden
        Me._0_Copy8.Visibility = Windows.Visibility.Visible
        TB_jj_y_S.Visibility = Windows.Visibility.Visible
        LB_JG_S.Visibility = Windows.Visibility.Visible
        LB_JG_D2.Visibility = Windows.Visibility.Hidden
        TBK1A1_D2.Text = "√ 内径(mm)"
        TBK1A1_S.Text = "   面积(mm²)"
        TBK1A1_S.Foreground = Brushes.Black
        TB_JG_YG_d2.Text = 0
        BO1A1_D2 = False
    End Sub

End Class
