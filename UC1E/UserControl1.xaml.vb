' Recomputes wheel speed and torque, then motor speed, torque and power, from the text boxes
' whenever any box changes or the checkbox is clicked. Every handler calls GC_TS, which reads all
' inputs, does the arithmetic and writes the labels. When the checkbox is checked, TB_GC_TS_sb
' divides the speed and multiplies the torque; otherwise the wheel speed is shown as the motor
' speed. On load, the checkbox is checked once, guarded by Bo1.
Imports System.Windows
Imports System.Windows.Controls
Public Class UserControl1
    Public Pi As Double = Math.PI
    Dim Bo1 As Boolean

    Private Sub TB_GC_TS_R_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_GC_TS_r.TextChanged
        GC_TS()
    End Sub

    Private Sub TB_GC_TS_s_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_GC_TS_s.TextChanged
        GC_TS()
    End Sub

    Private Sub TB_GC_TS_mm_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_GC_TS_mm.TextChanged
        GC_TS()
    End Sub

    Private Sub TB_GC_TS_kg_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_GC_TS_kg.TextChanged
        GC_TS()
    End Sub

    Private Sub TB_GC_TS_sb_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_GC_TS_sb.TextChanged
        GC_TS()
    End Sub

    Private Sub TB_GC_TS_100_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TB_GC_TS_100.TextChanged
        GC_TS()
    End Sub

    Private Sub CHB_GC_TS_JSJ_Click(sender As Object, e As RoutedEventArgs) Handles CHB_GC_TS_jsj.Click

        If CHB_GC_TS_jsj.IsChecked = True Then
            TB_GC_TS_sb.IsEnabled = True

        ElseIf CHB_GC_TS_jsj.IsChecked = False Then
            TB_GC_TS_sb.IsEnabled = False

        End If

        Call GC_TS()
    End Sub


    Sub GC_TS()
        Try


            Dim m_rr1 As String
            ' Text values are converted to Double implicitly, e.g. mm 600, s 10, r 100 gives
            ' 600/10*60/(2*100*π) ≈ 5.73.
            m_rr1 = Format(TB_GC_TS_mm.Text / TB_GC_TS_s.Text * 60 / (2 * TB_GC_TS_r.Text * Pi), "#.###")
            LB_GC_TS_rmin.Content = "转轮转速 = " + m_rr1 + " r/min"

            Dim m_nm1 As String
            ' r is divided by 1000 here but not in the speed formula, so kg 2, r 100 gives
            ' 2*9.8*0.1 = 1.96.
            m_nm1 = Format(TB_GC_TS_kg.Text * 9.8 * (TB_GC_TS_r.Text / 1000), "#.###")
            LB_GC_TS_nm.Content = "转轮扭矩 = " + m_nm1 + " n.m"

            If CHB_GC_TS_jsj.IsChecked = True Then

                Dim m_rr3 As String
                ' Reuses the formatted string m_rr1, so motor values inherit the three-decimal
                ' rounding of the wheel values.
                m_rr3 = Format(m_rr1 / TB_GC_TS_sb.Text, "#.###")
                LB_GC_TS_Drmin.Content = "电机转速 = " + m_rr3 + " r/min"

                Dim m_nm3 As String
                m_nm3 = Format(m_nm1 * TB_GC_TS_sb.Text / TB_GC_TS_100.Text, "#.###")
                LB_GC_TS_Dnm.Content = "电机扭矩 = " + m_nm3 + " n.m"

                Dim m_kw3 As String
                ' The pattern 0.### keeps a leading zero for powers below 1, e.g. 0.5 rather than
                ' .5.
                m_kw3 = Format(m_nm3 * m_rr3 / 9550, "0.###")
                LB_GC_TS_Dkw.Content = "电机功率 = " + m_kw3 + " kw"

            ElseIf CHB_GC_TS_jsj.IsChecked = False Then

                LB_GC_TS_Drmin.Content = "电机转速 = " + m_rr1 + " r/min"

                Dim m_nm3 As String
                m_nm3 = Format(m_nm1 / TB_GC_TS_100.Text, "#.###")
                LB_GC_TS_Dnm.Content = "电机扭矩 = " + m_nm3 + " n.m"

                Dim m_kw3 As String
                m_kw3 = Format(m_nm3 * m_rr1 / 9550, "0.###")
                LB_GC_TS_Dkw.Content = "电机功率 = " + m_kw3 + " kw"

            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)
        ' Bo1 limits the default check to the first Loaded event, which can fire again when the
        ' control re-enters the visual tree.
        If Bo1 = False Then
            CHB_GC_TS_jsj.IsChecked = True
            Bo1 = True
        End If
    End Sub

End Class
