' Selecting a size radio button fills a fixed panel of labels with dimension values for that
' metric size, taken from literal values in each click handler. There is one handler per size from
' M3 to M36. Each handler writes the same nineteen labels in the same order and blanks a label
' when that size has no value. Because every label is overwritten on every click, the panel
' depends only on the most recent selection, and no call order or shared state needs tracking.
Imports System.Windows
Imports System.Windows.Controls
''' <summary>
''' The RB3A_* radio buttons and LB_* labels are declared in the XAML markup, which compiles into
''' the other half of this partial class, so renaming a control there breaks the matching Handles
''' clause or assignment here.
''' </summary>
Public Class UserControl1

    ''' <summary>
    ''' M3 has values only for the GB70, GB93, GB95 and GB819_1 groups, so the GB5781, GB41 and GB_N
    ''' labels are set to empty strings.
    ''' </summary>
    Private Sub RB3A_M3_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M3.Click
        LB_GB70_M.Content = "M3"
        LB_GB70_A.Content = "Ø5.5"
        ' Content is an Object, so this label receives a boxed Integer while its neighbours
        ' receive Strings; any code reading Content back must handle both types.
        LB_GB70_B.Content = 3
        ' Blanking is needed because a label keeps its Content between clicks, so going from M5 to
        ' M3 would otherwise leave the M5 figures showing.
        LB_GB5781_A.Content = ""
        LB_GB5781_B.Content = ""
        LB_GB5781_C.Content = ""
        LB_GB5781_M.Content = ""
        LB_GB41_A.Content = ""
        LB_GB41_C.Content = ""
        LB_GB41_H.Content = ""
        LB_GB41_M.Content = ""
        LB_GB93_D.Content = "Ø4.7"
        ' A Double literal is stored here and formatted only when displayed, unlike the string
        ' "Ø4.7" above, which is shown exactly as written.
        LB_GB93_H.Content = 0.8
        LB_GB95_D.Content = "Ø8"
        LB_GB95_H.Content = 0.5
        LB_GB_N.Content = ""
        LB_GB819_1_A.Content = "5.5"
        LB_GB819_1_B.Content = 1.84
        LB_GB819_1_M.Content = "M3"
    End Sub

    ''' <summary>
    ''' M4 blanks the same three groups as M3, so both sizes show the same set of filled labels.
    ''' </summary>
    Private Sub RB3A_M4_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M4.Click
        LB_GB70_M.Content = "M4"
        LB_GB70_A.Content = "Ø7"
        LB_GB70_B.Content = 4
        LB_GB5781_A.Content = ""
        LB_GB5781_B.Content = ""
        LB_GB5781_C.Content = ""
        LB_GB5781_M.Content = ""
        LB_GB41_A.Content = ""
        LB_GB41_C.Content = ""
        LB_GB41_H.Content = ""
        LB_GB41_M.Content = ""
        LB_GB93_D.Content = "Ø6.3"
        LB_GB93_H.Content = 1.1
        LB_GB95_D.Content = "Ø9"
        LB_GB95_H.Content = 0.8
        LB_GB_N.Content = ""
        ' The GB819_1 A value is a String, but B is a numeric Double, so the two labels in this
        ' group hold different Content types.
        LB_GB819_1_A.Content = "8.4"
        LB_GB819_1_B.Content = 2.89
        LB_GB819_1_M.Content = "M4"
    End Sub

    ''' <summary>
    ''' M5 is the first size that fills every group, including GB_N; M5 through M10 are the only
    ''' sizes with no blank labels.
    ''' </summary>
    Private Sub RB3A_M5_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M5.Click
        LB_GB70_M.Content = "M5"
        LB_GB70_A.Content = "Ø8.5"
        LB_GB70_B.Content = 5
        ' The GB5781 and GB41 groups share their A and C figures for each size, and A is about
        ' 1.155 times C, for example 8 × 1.155 ≈ 9.24, so change both groups together.
        LB_GB5781_A.Content = "9.24"
        LB_GB5781_B.Content = "3.5"
        LB_GB5781_C.Content = "8"
        LB_GB5781_M.Content = "M5"
        LB_GB41_A.Content = "9.24"
        LB_GB41_C.Content = "8"
        ' GB41_H is the only numeric value in its group, so it is assigned as a Double while A, C
        ' and M are Strings.
        LB_GB41_H.Content = 5.6
        LB_GB41_M.Content = "M5"
        LB_GB93_D.Content = "Ø7.7"
        LB_GB93_H.Content = 1.3
        LB_GB95_D.Content = "Ø10"
        LB_GB95_H.Content = 1
        ' GB_N receives a number only from M5 upward; for M3 and M4 it holds an empty String
        ' instead.
        LB_GB_N.Content = 7.9
        LB_GB819_1_A.Content = "9.3"
        LB_GB819_1_B.Content = 2.92
        LB_GB819_1_M.Content = "M5"

    End Sub

    ''' <summary>
    ''' GB70_B always repeats the number in the size name, here 6 for M6, and the four _M labels
    ''' repeat the size text itself.
    ''' </summary>
    Private Sub RB3A_M6_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M6.Click
        LB_GB70_M.Content = "M6"
        LB_GB70_A.Content = "Ø10"
        LB_GB70_B.Content = 6
        LB_GB5781_A.Content = "11.55"
        LB_GB5781_B.Content = "4"
        LB_GB5781_C.Content = "10"
        LB_GB5781_M.Content = "M6"
        LB_GB41_A.Content = "11.55"
        LB_GB41_C.Content = "10"
        LB_GB41_H.Content = 6.4
        LB_GB41_M.Content = "M6"
        LB_GB93_D.Content = "Ø9.3"
        LB_GB93_H.Content = 1.6
        LB_GB95_D.Content = "Ø12"
        LB_GB95_H.Content = 1.6
        LB_GB_N.Content = 9.6
        LB_GB819_1_A.Content = "11.3"
        LB_GB819_1_B.Content = 3.57
        LB_GB819_1_M.Content = "M6"
    End Sub

    ''' <summary>
    ''' The M8 GB5781 A value 15.01 follows the same ratio, 13 × 1.155 ≈ 15.01.
    ''' </summary>
    Private Sub RB3A_M8_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M8.Click
        LB_GB70_M.Content = "M8"
        LB_GB70_A.Content = "Ø13"
        LB_GB70_B.Content = 8
        LB_GB5781_A.Content = "15.01"
        LB_GB5781_B.Content = "5.3"
        LB_GB5781_C.Content = "13"
        LB_GB5781_M.Content = "M8"
        LB_GB41_A.Content = "15.01"
        LB_GB41_C.Content = "13"
        LB_GB41_H.Content = 7.94
        LB_GB41_M.Content = "M8"
        LB_GB93_D.Content = "Ø12.3"
        LB_GB93_H.Content = 2.1
        LB_GB95_D.Content = "Ø16"
        LB_GB95_H.Content = 1.6
        LB_GB_N.Content = 11.64
        LB_GB819_1_A.Content = "15.8"
        LB_GB819_1_B.Content = 5.04
        LB_GB819_1_M.Content = "M8"
    End Sub

    ''' <summary>
    ''' M10 is the largest size that still fills the GB819_1 group; every larger handler blanks it.
    ''' </summary>
    Private Sub RB3A_M10_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M10.Click
        LB_GB70_M.Content = "M10"
        LB_GB70_A.Content = "Ø16"
        LB_GB70_B.Content = 10
        LB_GB5781_A.Content = "18.48"
        LB_GB5781_B.Content = "6.4"
        LB_GB5781_C.Content = "16"
        LB_GB5781_M.Content = "M10"
        LB_GB41_A.Content = "18.48"
        LB_GB41_C.Content = "16"
        LB_GB41_H.Content = 9.54
        LB_GB41_M.Content = "M10"
        LB_GB93_D.Content = "Ø15.4"
        LB_GB93_H.Content = 2.6
        LB_GB95_D.Content = "Ø20"
        LB_GB95_H.Content = 2
        LB_GB_N.Content = 14.14
        LB_GB819_1_A.Content = "18.3"
        LB_GB819_1_B.Content = 5.41
        LB_GB819_1_M.Content = "M10"
    End Sub

    ''' <summary>
    ''' From M12 upward, the GB819_1 labels are cleared, and every other group stays filled.
    ''' </summary>
    Private Sub RB3A_M12_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M12.Click
        LB_GB70_M.Content = "M12"
        LB_GB70_A.Content = "Ø18"
        LB_GB70_B.Content = 12
        LB_GB5781_A.Content = "20.78"
        LB_GB5781_B.Content = "7.5"
        LB_GB5781_C.Content = "18"
        LB_GB5781_M.Content = "M12"
        LB_GB41_A.Content = "20.78"
        LB_GB41_C.Content = "18"
        LB_GB41_H.Content = 12.17
        LB_GB41_M.Content = "M12"
        LB_GB93_D.Content = "Ø18.4"
        LB_GB93_H.Content = 3.1
        LB_GB95_D.Content = "Ø24"
        LB_GB95_H.Content = 2.5
        LB_GB_N.Content = 17.77
        ' The three GB819_1 labels are cleared together so that a stale M value cannot appear
        ' beside blank A and B values.
        LB_GB819_1_A.Content = ""
        LB_GB819_1_B.Content = ""
        LB_GB819_1_M.Content = ""
    End Sub

    ''' <summary>
    ''' M14 follows the M12 pattern, and GB_N here is the Integer 20 rather than a Double.
    ''' </summary>
    Private Sub RB3A_M14_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M14.Click
        LB_GB70_M.Content = "M14"
        LB_GB70_A.Content = "Ø21"
        LB_GB70_B.Content = 14
        LB_GB5781_A.Content = "24.25"
        LB_GB5781_B.Content = "8.8"
        LB_GB5781_C.Content = "21"
        LB_GB5781_M.Content = "M14"
        LB_GB41_A.Content = "24.25"
        LB_GB41_C.Content = "21"
        LB_GB41_H.Content = 13.9
        LB_GB41_M.Content = "M14"
        LB_GB93_D.Content = "Ø21.4"
        LB_GB93_H.Content = 3.6
        LB_GB95_D.Content = "Ø28"
        LB_GB95_H.Content = 2.5
        LB_GB_N.Content = 20
        LB_GB819_1_A.Content = ""
        LB_GB819_1_B.Content = ""
        LB_GB819_1_M.Content = ""
    End Sub

    ''' <summary>
    ''' M16 uses the same filled and blank layout as M12 and M14.
    ''' </summary>
    Private Sub RB3A_M16_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M16.Click
        LB_GB70_M.Content = "M16"
        LB_GB70_A.Content = "Ø24"
        LB_GB70_B.Content = 16
        LB_GB5781_A.Content = "27.71"
        LB_GB5781_B.Content = "10"
        LB_GB5781_C.Content = "24"
        LB_GB5781_M.Content = "M16"
        LB_GB41_A.Content = "27.71"
        LB_GB41_C.Content = "24"
        LB_GB41_H.Content = 15.9
        LB_GB41_M.Content = "M16"
        LB_GB93_D.Content = "Ø24.4"
        LB_GB93_H.Content = 4.1
        LB_GB95_D.Content = "Ø30"
        LB_GB95_H.Content = 3
        LB_GB_N.Content = 23
        LB_GB819_1_A.Content = ""
        LB_GB819_1_B.Content = ""
        LB_GB819_1_M.Content = ""
    End Sub

    ''' <summary>
    ''' GB41_H and GB_N are whole numbers for M20 and are stored as Integers, which display without
    ''' a decimal part.
    ''' </summary>
    Private Sub RB3A_M20_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M20.Click
        LB_GB70_M.Content = "M20"
        LB_GB70_A.Content = "Ø30"
        LB_GB70_B.Content = 20
        LB_GB5781_A.Content = "34.64"
        LB_GB5781_B.Content = "12.5"
        LB_GB5781_C.Content = "30"
        LB_GB5781_M.Content = "M20"
        LB_GB41_A.Content = "34.64"
        LB_GB41_C.Content = "30"
        LB_GB41_H.Content = 19
        LB_GB41_M.Content = "M20"
        LB_GB93_D.Content = "Ø30.2"
        LB_GB93_H.Content = 5
        LB_GB95_D.Content = "Ø37"
        LB_GB95_H.Content = 3
        LB_GB_N.Content = 27
        LB_GB819_1_A.Content = ""
        LB_GB819_1_B.Content = ""
        LB_GB819_1_M.Content = ""
    End Sub

    ''' <summary>
    ''' For M24, GB95_H is an Integer while GB93_H is also the Integer 6, so both display without a
    ''' decimal part.
    ''' </summary>
    Private Sub RB3A_M24_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M24.Click
        LB_GB70_M.Content = "M24"
        LB_GB70_A.Content = "Ø36"
        LB_GB70_B.Content = 24
        LB_GB5781_A.Content = "41.57"
        LB_GB5781_B.Content = "15"
        LB_GB5781_C.Content = "36"
        LB_GB5781_M.Content = "M24"
        LB_GB41_A.Content = "41.57"
        LB_GB41_C.Content = "36"
        LB_GB41_H.Content = 22.3
        LB_GB41_M.Content = "M24"
        LB_GB93_D.Content = "Ø36.5"
        LB_GB93_H.Content = 6
        LB_GB95_D.Content = "Ø44"
        LB_GB95_H.Content = 4
        LB_GB_N.Content = 32.3
        LB_GB819_1_A.Content = ""
        LB_GB819_1_B.Content = ""
        LB_GB819_1_M.Content = ""
    End Sub

    ''' <summary>
    ''' From M30 onward, GB5781_C (46) no longer matches the number in GB70_A (Ø45), so the two
    ''' groups must be edited independently.
    ''' </summary>
    Private Sub RB3A_M30_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M30.Click
        LB_GB70_M.Content = "M30"
        LB_GB70_A.Content = "Ø45"
        LB_GB70_B.Content = 30
        LB_GB5781_A.Content = "53.12"
        LB_GB5781_B.Content = "18.7"
        LB_GB5781_C.Content = "46"
        LB_GB5781_M.Content = "M30"
        LB_GB41_A.Content = "53.12"
        LB_GB41_C.Content = "46"
        LB_GB41_H.Content = 26.4
        LB_GB41_M.Content = "M30"
        LB_GB93_D.Content = "Ø45.5"
        LB_GB93_H.Content = 7.5
        LB_GB95_D.Content = "Ø56"
        LB_GB95_H.Content = 4
        LB_GB_N.Content = 37.9
        LB_GB819_1_A.Content = ""
        LB_GB819_1_B.Content = ""
        LB_GB819_1_M.Content = ""
    End Sub

    ''' <summary>
    ''' M36 is the largest size offered, and its handler writes the same nineteen labels, leaving
    ''' GB819_1 blank.
    ''' </summary>
    Private Sub RB3A_M36_Click(sender As Object, e As RoutedEventArgs) Handles RB3A_M36.Click
        LB_GB70_M.Content = "M36"
        LB_GB70_A.Content = "Ø54"
        LB_GB70_B.Content = 36
        LB_GB5781_A.Content = "63.51"
        LB_GB5781_B.Content = "22.5"
        LB_GB5781_C.Content = "55"
        LB_GB5781_M.Content = "M36"
        LB_GB41_A.Content = "63.51"
        LB_GB41_C.Content = "55"
        LB_GB41_H.Content = 31.9
        LB_GB41_M.Content = "M36"
        LB_GB93_D.Content = "Ø54.5"
        LB_GB93_H.Content = 9
        LB_GB95_D.Content = "Ø66"
        LB_GB95_H.Content = 5
        LB_GB_N.Content = 45.9
        LB_GB819_1_A.Content = ""
        LB_GB819_1_B.Content = ""
        LB_GB819_1_M.Content = ""
    End Sub
End Class
