' Computes roller chain drive geometry from the chain number, the two tooth counts and a requested
' centre distance, and writes the results into the control's labels and radio buttons. Every input
' change handler starts the shared zero-interval timer LLunT rather than calculating directly. Its
' Tick handler stops the timer and runs LLun once, so the work happens on a later dispatcher pass,
' after the triggering event has returned and the combo box Text shows the new selection. LLun
' recalculates every output from the current control texts.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Threading

Public Class UserControl1
    ''' <summary>
    ''' Shared by all input handlers; each handler attaches LLunT_Tick and starts it, and the tick
    ''' detaches it again.
    ''' </summary>
    Dim LLunT As New DispatcherTimer
    ''' <summary>
    ''' A zero TimeSpan lets the tick run as soon as the dispatcher is free, after this handler has
    ''' finished.
    ''' </summary>
    Private Sub CB_LLun_p_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles CB_LLun_p.SelectionChanged
        AddHandler LLunT.Tick, AddressOf LLunT_Tick   '添加事件处理程序
        LLunT.Interval = New TimeSpan(0)        '时间间隔
        LLunT.Start()    '开始定时器
    End Sub
    ''' <summary>
    ''' The timer is stopped before LLun runs, so one tick yields one recalculation; the handler is
    ''' then removed so the next input change can attach it fresh.
    ''' </summary>
    Sub LLunT_Tick(sender As Object, e As EventArgs)
        LLunT.Stop()     '暂停定时器
        Call LLun()
        RemoveHandler LLunT.Tick, AddressOf LLunT_Tick '移除事件处理程序
    End Sub
    Private Sub CB_LLun_Z1_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles CB_LLun_Z1.SelectionChanged
        AddHandler LLunT.Tick, AddressOf LLunT_Tick   '添加事件处理程序
        LLunT.Interval = New TimeSpan(0)        '时间间隔
        LLunT.Start()    '开始定时器
    End Sub

    Private Sub CB_LLun_Z2_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles CB_LLun_Z2.SelectionChanged
        AddHandler LLunT.Tick, AddressOf LLunT_Tick   '添加事件处理程序
        LLunT.Interval = New TimeSpan(0)        '时间间隔
        LLunT.Start()    '开始定时器
    End Sub

    Private Sub rB_LLun_Lp_Checked(sender As Object, e As RoutedEventArgs) Handles rB_LLun_Lp.Checked
        AddHandler LLunT.Tick, AddressOf LLunT_Tick   '添加事件处理程序
        LLunT.Interval = New TimeSpan(0)        '时间间隔
        LLunT.Start()    '开始定时器
    End Sub

    Private Sub TB_LLun_a0_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_LLun_a0.TextChanged
        AddHandler LLunT.Tick, AddressOf LLunT_Tick   '添加事件处理程序
        LLunT.Interval = New TimeSpan(0)        '时间间隔
        LLunT.Start()    '开始定时器
    End Sub


    Private Sub rB_LLun_Lp__Checked(sender As Object, e As RoutedEventArgs) Handles rB_LLun_Lp_.Checked
        AddHandler LLunT.Tick, AddressOf LLunT_Tick   '添加事件处理程序
        LLunT.Interval = New TimeSpan(0)        '时间间隔
        LLunT.Start()    '开始定时器
    End Sub

    Private Sub CB_LLun_Δa_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles CB_LLun_Δa.SelectionChanged
        AddHandler LLunT.Tick, AddressOf LLunT_Tick   '添加事件处理程序
        LLunT.Interval = New TimeSpan(0)        '时间间隔
        LLunT.Start()    '开始定时器
    End Sub

    Sub LLun()
        Dim dd As Double
        ' Empty or non-numeric text makes CDbl throw; the empty Catch leaves labels written
        ' earlier in this pass updated. The link counts and centre distances are emptied before
        ' a0 is read, so an a0 that is not a number leaves them blank, not stale.
        Try
            '链轮几何参数计算
            If CB_LLun_p.Text = "05B" Then dd = 8 Else If CB_LLun_p.Text = "06B" Then dd = 9.525 Else If CB_LLun_p.Text = "08A" Or CB_LLun_p.Text = "08B" Or CB_LLun_p.Text = "081" Or CB_LLun_p.Text = "083" Or CB_LLun_p.Text = "084" Or CB_LLun_p.Text = "085" Then dd = 12.7 Else If CB_LLun_p.Text = "10A" Or CB_LLun_p.Text = "10B" Then dd = 15.875 Else If CB_LLun_p.Text = "12A" Or CB_LLun_p.Text = "12B" Then dd = 19.05 Else If CB_LLun_p.Text = "16A" Or CB_LLun_p.Text = "16B" Then dd = 25.4 Else If CB_LLun_p.Text = "20A" Or CB_LLun_p.Text = "20B" Then dd = 31.75 Else If CB_LLun_p.Text = "24A" Or CB_LLun_p.Text = "24B" Then dd = 38.1 Else If CB_LLun_p.Text = "28A" Or CB_LLun_p.Text = "28B" Then dd = 44.45 Else If CB_LLun_p.Text = "32A" Or CB_LLun_p.Text = "32B" Then dd = 50.8 Else If CB_LLun_p.Text = "36A" Then dd = 57.15 Else If CB_LLun_p.Text = "40A" Or CB_LLun_p.Text = "40B" Then dd = 63.5 Else If CB_LLun_p.Text = "48A" Or CB_LLun_p.Text = "48B" Then dd = 76.2 Else If CB_LLun_p.Text = "56B" Then dd = 88.9 Else If CB_LLun_p.Text = "64B" Then dd = 101.6 Else If CB_LLun_p.Text = "72B" Then dd = 114.3
            ' dd is the chain pitch in millimetres, picked from the chain number text; any text
            ' not listed above leaves dd at 0.
            LB_LLun_p.Content = "节距p:  " + Format(dd, "0.###")
            ' Pitch diameter d = p / sin(180°/z). For p = 12.7 and Z1 = 20, sin 9° ≈ 0.1564,
            ' giving Ø81.18.
            LB_LLun_d1.Content = "Ø" + Format(dd / Math.Sin(180 / CDbl(CB_LLun_Z1.Text) * Math.PI / 180), "0.##")
            ' Tip diameter da = p·(0.54 + cot(180°/z)). For p = 12.7 and Z1 = 20, cot 9° ≈ 6.314,
            ' giving Ø87.04.
            LB_LLun_da1.Content = "Ø" + Format(dd * (0.54 + Math.Cos(180 / CDbl(CB_LLun_Z1.Text) * Math.PI / 180) / Math.Sin(180 / CDbl(CB_LLun_Z1.Text) * Math.PI / 180)), "0.##")
            LB_LLun_d2.Content = "Ø" + Format(dd / Math.Sin(180 / CDbl(CB_LLun_Z2.Text) * Math.PI / 180), "0.##")
            LB_LLun_da2.Content = "Ø" + Format(dd * (0.54 + Math.Cos(180 / CDbl(CB_LLun_Z2.Text) * Math.PI / 180) / Math.Sin(180 / CDbl(CB_LLun_Z2.Text) * Math.PI / 180)), "0.##")

            '中心距计算
            If CDbl(CB_LLun_Z2.Text) / CDbl(CB_LLun_Z1.Text) < 4 Then
                ' Below a ratio of 4 the suggested minimum is 0.2·z1·(i+1)·p. For z1 = 20, z2 = 40
                ' and p = 12.7 that gives a0min = 152.4, and a0max = 80·p = 1016.
                TBlock_LLun_a0.Text = "(a0min=" + Format(0.2 * CDbl(CB_LLun_Z1.Text) * (CDbl(CB_LLun_Z2.Text) / CDbl(CB_LLun_Z1.Text) + 1) * dd, "0.##") + "  a0max=" + Format(80 * dd, "0.##") + ")"
            Else
                TBlock_LLun_a0.Text = "(a0min=" + Format(0.33 * CDbl(CB_LLun_Z1.Text) * (CDbl(CB_LLun_Z2.Text) / CDbl(CB_LLun_Z1.Text) - 1) * dd, "0.##") + "  a0max=" + Format(80 * dd, "0.##") + ")"
            End If
            '链长计算
            Dim d1, ac, a0b As Double
            Dim n1 As Double = CDbl(CB_LLun_Z1.Text)
            Dim n2 As Double = CDbl(CB_LLun_Z2.Text)
            rB_LLun_Lp_.Content = ""
            rB_LLun_Lp.Content = ""
            LB_LLun_ac_.Content = ""
            LB_LLun_ac.Content = ""
            LB_LLun_a.Content = ""
            ' The requested centre distance is expressed in pitches. With a0 = 500 and p = 12.7
            ' this gives 39.37.
            a0b = CDbl(TB_LLun_a0.Text) / dd
            ac = Math.Pow((CDbl(CB_LLun_Z2.Text) - CDbl(CB_LLun_Z1.Text)) / (2 * Math.PI), 2)
            ' d1 here is the unrounded link count Lp = (z1+z2)/2 + 2·a0/p + ((z2−z1)/2π)²/(a0/p).
            ' Continuing the example, 30 + 78.74 + 0.257 ≈ 109.0.
            d1 = (n1 + n2) / 2 + 2 * a0b + ac / a0b
            ' The two radio buttons offer the whole link counts on either side of d1: Int(d1) and
            ' Int(d1)+1.
            rB_LLun_Lp_.Content = Int(d1)
            rB_LLun_Lp.Content = Int(d1 + 1)
            Dim Lp2 As Double = Int(d1 + 1) - (n1 + n2) / 2
            Dim Lp1 As Double = Int(d1) - (n1 + n2) / 2
            ' Actual centre distance a = p/4·(L + √(L² − 8·((z2−z1)/2π)²)), with L being the link
            ' count minus (z1+z2)/2. For L = 79 this is 3.175·(79 + 78.49) ≈ 500.0; for L = 78 it
            ' is ≈ 493.65.
            LB_LLun_ac_.Content = Format(dd / 4 * (Lp1 + Math.Sqrt(Math.Pow(Lp1, 2) - 8 * Math.Pow((n2 - n1) / (2 * Math.PI), 2))), "0.##")
            LB_LLun_ac.Content = Format(dd / 4 * (Lp2 + Math.Sqrt(Math.Pow(Lp2, 2) - 8 * Math.Pow((n2 - n1) / (2 * Math.PI), 2))), "0.##")
            If rB_LLun_Lp.IsChecked Then
                ' The label's formatted text is converted back to a number, so the two-decimal
                ' value is used. Δa is then multiplied by the selected link count and subtracted.
                ' If neither radio button is checked, LB_LLun_a stays empty.
                LB_LLun_a.Content = Format((LB_LLun_ac.Content - CDbl(CB_LLun_Δa.Text) * Int(d1 + 1)), "0.##")
            ElseIf rB_LLun_Lp_.IsChecked Then
                LB_LLun_a.Content = Format((LB_LLun_ac_.Content - CDbl(CB_LLun_Δa.Text) * Int(d1)), "0.##")
            End If
        Catch ex As Exception
        End Try
    End Sub


End Class
