' Works out a set of dimension and tolerance labels from a numeric size entered in the CB_key_d
' combo box and a fit choice picked in CB_key_WT. Each input event only starts a shared
' zero-interval timer. Its Tick handler does the work: it maps the size to a width and two derived
' values, then picks a tolerance pair from that width. Last, it calls keyTW, which combines the
' width with the fit choice. Because keyTW reads LB_key_bd back, it must run after the Tick
' handler has set that label.
Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media.Animation
Imports System.Windows.Threading

Public Class UserControl1
    ''' <summary>
    ''' Shared by all three input handlers. With a zero interval, Tick fires on a later dispatcher
    ''' pass rather than inside the event that started it.
    ''' </summary>
    Dim keyT As New DispatcherTimer
    ''' <summary>
    ''' Stays False until the first Loaded, so the default inputs are applied only once even if
    ''' Loaded fires again.
    ''' </summary>
    Dim Bo1 As Boolean
    ''' <summary>
    ''' The Text of a ComboBox is not yet updated while SelectionChanged runs, so the computation is
    ''' deferred to the timer tick, which reads the new Text.
    ''' </summary>
    Private Sub CB_key_d_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles CB_key_d.SelectionChanged
        AddHandler keyT.Tick, AddressOf dispatcherTimer_Tick
        keyT.Interval = New TimeSpan(0, 0, 0, 0)
        keyT.Start()
    End Sub
    ''' <summary>
    ''' A new fit choice reruns the whole computation, since keyTW depends on the width the Tick
    ''' handler writes into LB_key_bd.
    ''' </summary>
    Private Sub CB_key_WT_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles CB_key_WT.SelectionChanged
        AddHandler keyT.Tick, AddressOf dispatcherTimer_Tick
        keyT.Interval = New TimeSpan(0, 0, 0, 0)
        keyT.Start()
    End Sub
    ''' <summary>
    ''' Covers sizes typed directly into the editable box, where no selection change occurs.
    ''' </summary>
    Private Sub CB_key_d_KeyUp(sender As Object, e As KeyEventArgs) Handles CB_key_d.KeyUp
        AddHandler keyT.Tick, AddressOf dispatcherTimer_Tick
        keyT.Interval = New TimeSpan(0, 0, 0, 0)
        keyT.Start()
    End Sub

    ''' <summary>
    ''' Runs the size-to-label mapping once per start of the timer, then detaches itself.
    ''' </summary>
    Sub dispatcherTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Stopped first so the zero-interval timer does not tick again on the next pass.
        keyT.Stop()
        Try
            ' Each comparison converts Text to Double. Non-numeric or empty text throws, the empty
            ' Catch swallows it, and all labels keep their previous values. The first range
            ' includes 6, and every later range excludes its lower bound, so 8 falls here and 8.01
            ' falls into the next branch.
            If CB_key_d.Text >= 6 And CB_key_d.Text <= 8 Then
                LB_key_bd.Content = 2
                LB_key_b_D.Content = 2
                ' Text is converted to a number for both operators, so the results are numeric
                ' rather than concatenated. For example, 7 gives 5.8 and 8.
                LB_key_Ht.Content = CStr(CB_key_d.Text - 1.2)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 1)
            ElseIf CB_key_d.Text > 8 And CB_key_d.Text <= 10 Then
                LB_key_bd.Content = 3
                LB_key_b_D.Content = 3
                LB_key_Ht.Content = CStr(CB_key_d.Text - 1.8)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 1.4)
            ElseIf CB_key_d.Text > 10 And CB_key_d.Text <= 12 Then
                LB_key_bd.Content = 4
                LB_key_b_D.Content = 4
                LB_key_Ht.Content = CStr(CB_key_d.Text - 2.5)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 1.8)
            ElseIf CB_key_d.Text > 12 And CB_key_d.Text <= 17 Then
                LB_key_bd.Content = 5
                LB_key_b_D.Content = 5
                LB_key_Ht.Content = CStr(CB_key_d.Text - 3)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 2.3)
            ElseIf CB_key_d.Text > 17 And CB_key_d.Text <= 22 Then
                ' Worked case: the default size 19 lands here. That gives a width of 6, a first
                ' value of 19 - 3.5 = 15.5 and a second of 19 + 2.8 = 21.8.
                LB_key_bd.Content = 6
                LB_key_b_D.Content = 6
                LB_key_Ht.Content = CStr(CB_key_d.Text - 3.5)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 2.8)
            ElseIf CB_key_d.Text > 22 And CB_key_d.Text <= 30 Then
                LB_key_bd.Content = 8
                LB_key_b_D.Content = 8
                LB_key_Ht.Content = CStr(CB_key_d.Text - 4)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 3.3)
            ElseIf CB_key_d.Text > 30 And CB_key_d.Text <= 38 Then
                LB_key_bd.Content = 10
                LB_key_b_D.Content = 10
                LB_key_Ht.Content = CStr(CB_key_d.Text - 5)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 3.3)
            ElseIf CB_key_d.Text > 38 And CB_key_d.Text <= 44 Then
                LB_key_bd.Content = 12
                LB_key_b_D.Content = 12
                LB_key_Ht.Content = CStr(CB_key_d.Text - 5)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 3.3)
            ElseIf CB_key_d.Text > 44 And CB_key_d.Text <= 50 Then
                LB_key_bd.Content = 14
                LB_key_b_D.Content = 14
                LB_key_Ht.Content = CStr(CB_key_d.Text - 5.5)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 3.8)
            ElseIf CB_key_d.Text > 50 And CB_key_d.Text <= 58 Then
                LB_key_bd.Content = 16
                LB_key_b_D.Content = 16
                LB_key_Ht.Content = CStr(CB_key_d.Text - 6)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 4.3)
            ElseIf CB_key_d.Text > 58 And CB_key_d.Text <= 65 Then
                LB_key_bd.Content = 18
                LB_key_b_D.Content = 18
                LB_key_Ht.Content = CStr(CB_key_d.Text - 7)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 4.4)
            ElseIf CB_key_d.Text > 65 And CB_key_d.Text <= 75 Then
                LB_key_bd.Content = 20
                LB_key_b_D.Content = 20
                LB_key_Ht.Content = CStr(CB_key_d.Text - 7.5)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 4.9)
            ElseIf CB_key_d.Text > 75 And CB_key_d.Text <= 85 Then
                LB_key_bd.Content = 22
                LB_key_b_D.Content = 22
                LB_key_Ht.Content = CStr(CB_key_d.Text - 9)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 5.4)
            ElseIf CB_key_d.Text > 85 And CB_key_d.Text <= 95 Then
                LB_key_bd.Content = 25
                LB_key_b_D.Content = 25
                LB_key_Ht.Content = CStr(CB_key_d.Text - 9)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 5.4)
            ElseIf CB_key_d.Text > 95 And CB_key_d.Text <= 110 Then
                LB_key_bd.Content = 28
                LB_key_b_D.Content = 28
                LB_key_Ht.Content = CStr(CB_key_d.Text - 10)
                LB_key_Ht1.Content = CStr(CB_key_d.Text + 6.4)
            Else
                ' Sizes below 6 or above 110 blank all four labels. The tolerance steps below then
                ' blank their labels too.
                LB_key_bd.Content = ""
                LB_key_b_D.Content = ""
                LB_key_Ht.Content = ""
                LB_key_Ht1.Content = ""
            End If
            ' Val of a blank label is 0, which reaches the Else branch. A width of 6, as from size
            ' 19, takes the first branch and shows 0/-0.1 and +0.1/0.
            If Val(LB_key_bd.Content) >= 2 And Val(LB_key_bd.Content) <= 6 Then
                LB_key_d_DT.Content = " 0" & vbCr & "-0.1"
                LB_key_h_DT.Content = "+0.1" & vbCr & " 0"
            ElseIf Val(LB_key_bd.Content) > 6 And Val(LB_key_bd.Content) <= 32 Then
                LB_key_d_DT.Content = " 0" & vbCr & "-0.2"
                LB_key_h_DT.Content = "+0.2" & vbCr & " 0"
            ElseIf Val(LB_key_bd.Content) > 32 And Val(LB_key_bd.Content) <= 100 Then
                LB_key_d_DT.Content = " 0" & vbCr & "-0.3"
                LB_key_h_DT.Content = "+0.3" & vbCr & " 0"
            Else
                LB_key_d_DT.Content = ""
                LB_key_h_DT.Content = ""
            End If
            ' Must come after LB_key_bd has been set above, because keyTW selects its group from
            ' that label.
            keyTW()
        Catch ex As Exception
        End Try
        ' Removes the handler that an input event added, so the next input re-adds it and the
        ' handler runs only when requested.
        RemoveHandler keyT.Tick, AddressOf dispatcherTimer_Tick
    End Sub

    ''' <summary>
    ''' Picks a tolerance pair from the width group in LB_key_bd and the exact fit text in
    ''' CB_key_WT. If the fit text matches none of the three strings, a matching width group leaves
    ''' both labels unchanged. Only a width outside every group blanks them.
    ''' </summary>
    Sub keyTW()
        If Val(LB_key_bd.Content) = 2 Or Val(LB_key_bd.Content) = 3 Then
            If CB_key_WT.Text = "较松配合" Then
                LB_key_d_WT.Content = "+0.025" & vbCr & " 0"
                LB_key_h_WT.Content = "+0.060" & vbCr & "+0.020"
            ElseIf CB_key_WT.Text = "一般配合" Then
                LB_key_d_WT.Content = "-0.004" & vbCr & "-0.029"
                LB_key_h_WT.Content = "±0.0125"
            ElseIf CB_key_WT.Text = "较紧配合" Then
                LB_key_d_WT.Content = "-0.006" & vbCr & "-0.031"
                LB_key_h_WT.Content = "-0.006" & vbCr & "-0.031"
            End If
        ElseIf Val(LB_key_bd.Content) = 4 Or Val(LB_key_bd.Content) = 5 Or Val(LB_key_bd.Content) = 6 Then
            ' Worked case: width 6 with the default fit choice takes the middle branch below. That
            ' shows 0/-0.030 and ±0.015.
            If CB_key_WT.Text = "较松配合" Then
                LB_key_d_WT.Content = "+0.030" & vbCr & " 0"
                LB_key_h_WT.Content = "+0.078" & vbCr & "+0.030"
            ElseIf CB_key_WT.Text = "一般配合" Then
                LB_key_d_WT.Content = " 0" & vbCr & "-0.030"
                LB_key_h_WT.Content = "±0.015"
            ElseIf CB_key_WT.Text = "较紧配合" Then
                LB_key_d_WT.Content = "-0.012" & vbCr & "-0.042"
                LB_key_h_WT.Content = "-0.012" & vbCr & "-0.042"
            End If
        ElseIf Val(LB_key_bd.Content) = 8 Or Val(LB_key_bd.Content) = 10 Then
            If CB_key_WT.Text = "较松配合" Then
                LB_key_d_WT.Content = "+0.036" & vbCr & " 0"
                LB_key_h_WT.Content = "+0.098" & vbCr & "+0.040"
            ElseIf CB_key_WT.Text = "一般配合" Then
                LB_key_d_WT.Content = " 0" & vbCr & "-0.036"
                LB_key_h_WT.Content = "±0.018"
            ElseIf CB_key_WT.Text = "较紧配合" Then
                LB_key_d_WT.Content = "-0.015" & vbCr & "-0.051"
                LB_key_h_WT.Content = "-0.015" & vbCr & "-0.051"
            End If

        ElseIf Val(LB_key_bd.Content) = 12 Or Val(LB_key_bd.Content) = 14 Or Val(LB_key_bd.Content) = 16 Or Val(LB_key_bd.Content) = 18 Then
            If CB_key_WT.Text = "较松配合" Then
                LB_key_d_WT.Content = "+0.043" & vbCr & " 0"
                LB_key_h_WT.Content = "+0.120" & vbCr & "+0.050"
            ElseIf CB_key_WT.Text = "一般配合" Then
                LB_key_d_WT.Content = " 0" & vbCr & "-0.043"
                LB_key_h_WT.Content = "±0.0215"
            ElseIf CB_key_WT.Text = "较紧配合" Then
                LB_key_d_WT.Content = "-0.018" & vbCr & "-0.061"
                LB_key_h_WT.Content = "-0.018" & vbCr & "-0.061"
            End If
        ElseIf Val(LB_key_bd.Content) = 20 Or Val(LB_key_bd.Content) = 22 Or Val(LB_key_bd.Content) = 25 Or Val(LB_key_bd.Content) = 28 Then
            If CB_key_WT.Text = "较松配合" Then
                LB_key_d_WT.Content = "+0.052" & vbCr & " 0"
                LB_key_h_WT.Content = "+0.149" & vbCr & "+0.065"
            ElseIf CB_key_WT.Text = "一般配合" Then
                LB_key_d_WT.Content = " 0" & vbCr & "-0.052"
                LB_key_h_WT.Content = "±0.026"
            ElseIf CB_key_WT.Text = "较紧配合" Then
                LB_key_d_WT.Content = "-0.022" & vbCr & "-0.074"
                LB_key_h_WT.Content = "-0.022" & vbCr & "-0.074"
            End If
        Else
            ' Reached for a blank width (Val gives 0) or any width not listed in the groups above.
            LB_key_d_WT.Content = ""
            LB_key_h_WT.Content = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets the starting size and fit choice the first time the control loads.
    ''' </summary>
    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)
        If Bo1 = False Then
            ' The Integer is implicitly converted to the text "19", which the tick computation
            ' later converts back to a number.
            CB_key_d.Text = 19
            CB_key_WT.Text = "一般配合"
            Bo1 = True
        End If
    End Sub
End Class
