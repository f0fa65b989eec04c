Imports System.Windows
Imports System.Windows.Controls

''' <summary>
''' Lookup panel: one ComboBox picks a row, and ten text fields (five Z, five K) are filled from a
''' fixed table, then copied to the labels of the same name. Fields ending in T hold a two-line
''' tolerance; fields ending in d3 hold the ring's install-size text.
''' </summary>
Class UserControl1
    ''' <summary>
    ''' These fields keep the last row shown until the next selection overwrites them. Every branch
    ''' below must write all ten fields, or a value from the previous row would stay on screen.
    ''' </summary>
    Dim KH_Z_d2 As String
    ''' <summary>
    ''' Each Z field has a K partner with the same suffix. The label copy after End Try sends each
    ''' field only to the label with that same suffix, so a new field needs an assignment in every
    ''' branch, including the Else, the empty-text path and the Catch, plus its own label line.
    ''' </summary>
    Dim KH_K_d2 As String
    ''' <summary>
    ''' The T fields are held as text rather than numbers because the sign and the leading space on
    ''' each line are part of what is shown. On the Z side the upper line is " 0" and the lower line
    ''' carries the minus value. On the K side the plus value is on top and " 0" is below.
    ''' </summary>
    Dim KH_Z_d2T As String
    ''' <summary>
    ''' KH_K_d2T is the only diameter tolerance that stays blank for rows 0 to 4 and row 24. In
    ''' every other filled row it holds a plus-only band, so its text always starts with "+"
    ''' whenever it is not empty.
    ''' </summary>
    Dim KH_K_d2T As String

    ''' <summary>
    ''' The m fields are String, yet the table assigns numbers such as 0.5, which become text at
    ''' assignment. An empty string means that side has no width for the row.
    ''' </summary>
    Dim KH_Z_m As String
    ''' <summary>
    ''' Every row that fills a Z side writes a plus-only width band of "+0.14" or "+0.18" over " 0".
    ''' The widths can therefore only grow from their nominal value. For example, 1.3 with +0.14
    ''' allows 1.30 to 1.44.
    ''' </summary>
    Dim KH_Z_mT As String
    ''' <summary>
    ''' KH_K_m is set from the same kind of numeric literal as KH_Z_m. It steps through its sizes at
    ''' different rows from the Z width, so it has to be checked row by row rather than copied from
    ''' the Z column.
    ''' </summary>
    Dim KH_K_m As String
    ''' <summary>
    ''' KH_K_mT follows the same rule as the Z width tolerance. It is "+0.14" up to row 60 and
    ''' "+0.18" from row 61. The band changes at the same row as the widths move to 3.2.
    ''' </summary>
    Dim KH_K_mT As String
    ''' <summary>
    ''' The d3 fields hold a complete caption, with the prefix, the bound sign and the Ø value
    ''' together. Their label needs no separate heading, and nothing in this class ever parses the
    ''' number back out of the text.
    ''' </summary>
    Dim KH_Z_d3 As String
    ''' <summary>
    ''' KH_K_d3 always carries a "≤" caption when it is filled, while KH_Z_d3 carries "≥". Putting a
    ''' row's value into the wrong one of these fields would therefore also show the wrong bound
    ''' direction.
    ''' </summary>
    Dim KH_K_d3 As String

    ''' <summary>
    ''' Set after the first Loaded so the default selection is applied only once. WPF raises Loaded
    ''' again each time the control is re-attached to a visual tree, and without this guard a later
    ''' reload would reset the user's choice to 19.
    ''' </summary>
    Dim Bo1 As Boolean
    ''' <summary>
    ''' This method has no Handles clause, so it runs only when the markup attaches it to the
    ''' control's Loaded event. The SelectionChanged handler below is attached by its own Handles
    ''' clause instead, so renaming the ComboBox in markup breaks that handler but not this one.
    ''' </summary>
    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)
        ' Bo1 is a Boolean field that starts as False, so the first Loaded always takes this
        ' branch. Every later Loaded skips it, whatever the ComboBox shows at that moment.
        If Bo1 = False Then
            ' The integer turns into the text "19". Setting Text selects the item whose text is
            ' 19, if one exists, which raises SelectionChanged and fills the labels before the
            ' user picks anything.
            CB_kh_BD.Text = 19
            ' The flag is set after the Text assignment, so it is set even when no item has the
            ' text 19. In that case no later Loaded tries again. Which table row the item 19
            ' selects depends on that item's position in the list, not on the number 19, because
            ' the handler below looks only at SelectedIndex.
            Bo1 = True
        End If
    End Sub
    ''' <summary>
    ''' Maps SelectedIndex to one hard-coded row. The rows must stay in the same order as the
    ''' ComboBox items, so inserting or removing an item shifts the meaning of every row after it.
    ''' </summary>
    Private Sub CB_kh_BD_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles CB_kh_BD.SelectionChanged
        ' The whole lookup sits inside one Try, so every path ends with all ten fields written
        ' before the label copy after End Try. The ElseIf chain reads SelectedIndex again at each
        ' test. Index 64, for example, is compared 65 times before its branch runs.
        Try
            ' Empty Text skips the table and blanks every field.
            If CB_kh_BD.Text <> "" Then
                ' Row 0. A Z diameter tolerance of " 0" over "-0.040" lets the groove diameter lie
                ' from 2.760 to 2.800. A width of 0.5 with "+0.14" over " 0" allows 0.50 to 0.64.
                ' Rows 0 to 4 have no K values, so the K labels show blank.
                If CB_kh_BD.SelectedIndex = 0 Then
                    ' Each branch writes the same ten fields, first Z and then K. The d2 values
                    ' carry the Ø sign inside the string, so they are display text only and cannot
                    ' be used as numbers without stripping that sign first.
                    KH_Z_d2 = "Ø2.8"
                    ' vbCr splits the tolerance into an upper line over a lower line in the small
                    ' label. The leading space lines the 0 up under the sign of the other line.
                    KH_Z_d2T = " 0" & vbCr & "-0.040"
                    ' 0.5 is a Double literal assigned to a String field. This implicit narrowing
                    ' conversion, like the integer assigned to Text in the Loaded handler,
                    ' compiles only with Option Strict Off. Turning it On would flag every numeric
                    ' width in the table.
                    KH_Z_m = 0.5
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    ' The Z install size is a lower bound (≥), the size the ring must spread to.
                    ' The K install size in later rows is an upper bound (≤), the size the ring
                    ' must squeeze to.
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø7.2"

                    ' Written as blank rather than left alone, otherwise the K labels would keep
                    ' the previous row's values.
                    KH_K_d2 = ""
                    KH_K_d2T = ""
                    KH_K_m = ""
                    KH_K_mT = ""
                    KH_K_d3 = ""
                ElseIf CB_kh_BD.SelectedIndex = 1 Then
                    ' Rows 1 to 3 share the "-0.048" diameter band. For example, Ø3.8 here may lie
                    ' from 3.752 to 3.800. The band widens to "-0.058" only at row 4.
                    KH_Z_d2 = "Ø3.8"
                    KH_Z_d2T = " 0" & vbCr & "-0.048"
                    KH_Z_m = 0.5
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø8.8"

                    KH_K_d2 = ""
                    KH_K_d2T = ""
                    KH_K_m = ""
                    KH_K_mT = ""
                    KH_K_d3 = ""
                ElseIf CB_kh_BD.SelectedIndex = 2 Then
                    KH_Z_d2 = "Ø4.8"
                    KH_Z_d2T = " 0" & vbCr & "-0.048"
                    ' The Z width steps from 0.5 to 0.7 at this row while the diameter band stays
                    ' at -0.048. Width and diameter bands change at different rows, so each column
                    ' has to be checked on its own when rows are added.
                    KH_Z_m = 0.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø10.7"

                    KH_K_d2 = ""
                    KH_K_d2T = ""
                    KH_K_m = ""
                    KH_K_mT = ""
                    KH_K_d3 = ""
                ElseIf CB_kh_BD.SelectedIndex = 3 Then
                    KH_Z_d2 = "Ø5.7"
                    KH_Z_d2T = " 0" & vbCr & "-0.048"
                    KH_Z_m = 0.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø12.2"
                    KH_K_d2 = ""
                    KH_K_d2T = ""
                    KH_K_m = ""
                    KH_K_mT = ""
                    KH_K_d3 = ""
                ElseIf CB_kh_BD.SelectedIndex = 4 Then
                    KH_Z_d2 = "Ø6.7"
                    ' The "-0.058" Z band starts here and holds through row 7. Ø6.7 may lie from
                    ' 6.642 to 6.700. This is the last row before the K side is filled.
                    KH_Z_d2T = " 0" & vbCr & "-0.058"
                    KH_Z_m = 0.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø13.8"

                    KH_K_d2 = ""
                    KH_K_d2T = ""
                    KH_K_m = ""
                    KH_K_mT = ""
                    KH_K_d3 = ""
                ElseIf CB_kh_BD.SelectedIndex = 5 Then
                    KH_Z_d2 = "Ø7.6"
                    KH_Z_d2T = " 0" & vbCr & "-0.058"
                    ' Z width 0.9 is used only in rows 5 and 6. At row 7 the Z width moves to 1.1,
                    ' while the K width in that row is 0.9.
                    KH_Z_m = 0.9
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø15.2"

                    ' From row 5 both sides are filled. The K diameter tolerance is plus-only
                    ' ("+0.09" over " 0"), the mirror of the Z side, so Ø8.4 may lie from 8.40 to
                    ' 8.49.
                    KH_K_d2 = "Ø8.4"
                    KH_K_d2T = "+0.09" & vbCr & " 0"
                    ' The K width here is 0.7 while Z is 0.9. K reaches 1.1 only at row 11, so the
                    ' two width columns step at different rows even when both sides are present.
                    KH_K_m = 0.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    ' Rows 5, 6 and 7 all write "≤ Ø2", and rows 9 and 10 as well as rows 16 and
                    ' 17 also repeat their K install sizes. Searching the code by this caption can
                    ' therefore match more than one branch, so locate rows by their SelectedIndex
                    ' test instead.
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø2"
                ElseIf CB_kh_BD.SelectedIndex = 6 Then
                    KH_Z_d2 = "Ø8.6"
                    KH_Z_d2T = " 0" & vbCr & "-0.058"
                    KH_Z_m = 0.9
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø16.4"

                    KH_K_d2 = "Ø9.4"
                    KH_K_d2T = "+0.09" & vbCr & " 0"
                    KH_K_m = 0.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø2"
                ElseIf CB_kh_BD.SelectedIndex = 7 Then
                    KH_Z_d2 = "Ø9.6"
                    KH_Z_d2T = " 0" & vbCr & "-0.058"
                    ' Z and K widths are set separately and need not match: in this row Z is 1.1
                    ' and K is 0.9.
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø17.6"

                    KH_K_d2 = "Ø10.4"
                    ' The "+0.11" K band begins here, one row before the Z side moves to "-0.11"
                    ' at row 8. Ø10.4 may lie from 10.40 to 10.51.
                    KH_K_d2T = "+0.11" & vbCr & " 0"
                    KH_K_m = 0.9
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø2"
                ElseIf CB_kh_BD.SelectedIndex = 8 Then
                    KH_Z_d2 = "Ø10.5"
                    ' The "-0.11" Z band holds for rows 8 to 16. Ø10.5 may lie from 10.39 to
                    ' 10.50. Note that this tolerance is written with two decimals where earlier
                    ' rows used three.
                    KH_Z_d2T = " 0" & vbCr & "-0.11"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø18.6"

                    KH_K_d2 = "Ø11.4"
                    KH_K_d2T = "+0.11" & vbCr & " 0"
                    KH_K_m = 0.9
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø3"
                ElseIf CB_kh_BD.SelectedIndex = 9 Then
                    KH_Z_d2 = "Ø11.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.11"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø19.6"

                    KH_K_d2 = "Ø12.5"
                    KH_K_d2T = "+0.11" & vbCr & " 0"
                    KH_K_m = 0.9
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø4"
                ElseIf CB_kh_BD.SelectedIndex = 10 Then
                    KH_Z_d2 = "Ø12.4"
                    KH_Z_d2T = " 0" & vbCr & "-0.11"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø20.8"

                    KH_K_d2 = "Ø13.6"
                    KH_K_d2T = "+0.11" & vbCr & " 0"
                    KH_K_m = 0.9
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø4"
                ElseIf CB_kh_BD.SelectedIndex = 11 Then
                    KH_Z_d2 = "Ø13.4"
                    KH_Z_d2T = " 0" & vbCr & "-0.11"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø22"

                    KH_K_d2 = "Ø14.6"
                    KH_K_d2T = "+0.11" & vbCr & " 0"
                    ' The K width reaches 1.1 here and matches the Z width again. Both stay at 1.1
                    ' through row 19 and move to 1.3 together at row 20.
                    KH_K_m = 1.1
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø5"
                ElseIf CB_kh_BD.SelectedIndex = 12 Then
                    KH_Z_d2 = "Ø14.3"
                    KH_Z_d2T = " 0" & vbCr & "-0.11"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø23.2"

                    KH_K_d2 = "Ø15.7"
                    KH_K_d2T = "+0.11" & vbCr & " 0"
                    KH_K_m = 1.1
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø6"
                ElseIf CB_kh_BD.SelectedIndex = 13 Then
                    KH_Z_d2 = "Ø15.2"
                    KH_Z_d2T = " 0" & vbCr & "-0.11"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø24.4"

                    KH_K_d2 = "Ø16.8"
                    KH_K_d2T = "+0.11" & vbCr & " 0"
                    KH_K_m = 1.1
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø7"
                ElseIf CB_kh_BD.SelectedIndex = 14 Then
                    KH_Z_d2 = "Ø16.2"
                    KH_Z_d2T = " 0" & vbCr & "-0.11"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø25.6"

                    KH_K_d2 = "Ø17.8"
                    KH_K_d2T = "+0.11" & vbCr & " 0"
                    KH_K_m = 1.1
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø8"
                ElseIf CB_kh_BD.SelectedIndex = 15 Then
                    KH_Z_d2 = "Ø17"
                    KH_Z_d2T = " 0" & vbCr & "-0.11"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø27"

                    KH_K_d2 = "Ø19"
                    ' The "+0.13" K band starts at row 15, two rows before the Z side changes to
                    ' "-0.13" at row 17. Ø19 here may lie from 19.00 to 19.13.
                    KH_K_d2T = "+0.13" & vbCr & " 0"
                    KH_K_m = 1.1
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø9"
                ElseIf CB_kh_BD.SelectedIndex = 16 Then
                    KH_Z_d2 = "Ø18"
                    KH_Z_d2T = " 0" & vbCr & "-0.11"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø28"

                    KH_K_d2 = "Ø20"
                    KH_K_d2T = "+0.13" & vbCr & " 0"
                    KH_K_m = 1.1
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø10"
                ElseIf CB_kh_BD.SelectedIndex = 17 Then
                    KH_Z_d2 = "Ø19"
                    ' The "-0.13" Z band holds for rows 17 to 19. Ø19 may lie from 18.87 to 19.00.
                    ' The nominal is the same as row 15's K diameter, but the band runs the other
                    ' way.
                    KH_Z_d2T = " 0" & vbCr & "-0.13"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø29"

                    KH_K_d2 = "Ø21"
                    KH_K_d2T = "+0.13" & vbCr & " 0"
                    KH_K_m = 1.1
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø10"
                ElseIf CB_kh_BD.SelectedIndex = 18 Then
                    KH_Z_d2 = "Ø20"
                    KH_Z_d2T = " 0" & vbCr & "-0.13"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø31"

                    KH_K_d2 = "Ø22"
                    KH_K_d2T = "+0.13" & vbCr & " 0"
                    KH_K_m = 1.1
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø11"
                ElseIf CB_kh_BD.SelectedIndex = 19 Then
                    KH_Z_d2 = "Ø21"
                    KH_Z_d2T = " 0" & vbCr & "-0.13"
                    KH_Z_m = 1.1
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø32"

                    KH_K_d2 = "Ø23"
                    KH_K_d2T = "+0.13" & vbCr & " 0"
                    KH_K_m = 1.1
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø12"
                ElseIf CB_kh_BD.SelectedIndex = 20 Then
                    KH_Z_d2 = "Ø22.9"
                    ' Row 20 moves several columns at once. Both widths become 1.3, Z takes
                    ' "-0.21" and K takes "+0.21". So Ø22.9 may lie from 22.69 to 22.90, and Ø25.2
                    ' from 25.20 to 25.41.
                    KH_Z_d2T = " 0" & vbCr & "-0.21"
                    KH_Z_m = 1.3
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø34"

                    KH_K_d2 = "Ø25.2"
                    KH_K_d2T = "+0.21" & vbCr & " 0"
                    KH_K_m = 1.3
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø13"
                ElseIf CB_kh_BD.SelectedIndex = 21 Then
                    KH_Z_d2 = "Ø23.9"
                    KH_Z_d2T = " 0" & vbCr & "-0.21"
                    KH_Z_m = 1.3
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø35"
                    KH_K_d2 = "Ø26.2"
                    KH_K_d2T = "+0.21" & vbCr & " 0"
                    KH_K_m = 1.3
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø14"
                ElseIf CB_kh_BD.SelectedIndex = 22 Then
                    KH_Z_d2 = "Ø24.9"
                    KH_Z_d2T = " 0" & vbCr & "-0.21"
                    KH_Z_m = 1.3
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø36"
                    KH_K_d2 = "Ø27.2"
                    KH_K_d2T = "+0.21" & vbCr & " 0"
                    KH_K_m = 1.3
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø15"
                ElseIf CB_kh_BD.SelectedIndex = 23 Then
                    KH_Z_d2 = "Ø26.6"
                    KH_Z_d2T = " 0" & vbCr & "-0.21"
                    KH_Z_m = 1.3
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø38.4"
                    KH_K_d2 = "Ø29.4"
                    KH_K_d2T = "+0.21" & vbCr & " 0"
                    KH_K_m = 1.3
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø17"
                ElseIf CB_kh_BD.SelectedIndex = 24 Then
                    KH_Z_d2 = "Ø27.6"
                    KH_Z_d2T = " 0" & vbCr & "-0.21"
                    KH_Z_m = 1.3
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø39.8"

                    ' Row 24 has Z values only; the K side is blanked.
                    KH_K_d2 = ""
                    KH_K_d2T = ""
                    KH_K_m = ""
                    KH_K_mT = ""
                    KH_K_d3 = ""
                ElseIf CB_kh_BD.SelectedIndex = 25 Then
                    KH_Z_d2 = "Ø28.6"
                    KH_Z_d2T = " 0" & vbCr & "-0.21"
                    KH_Z_m = 1.3
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø42"

                    KH_K_d2 = "Ø31.4"
                    ' The "+0.25" K band starts here. Z keeps "-0.21" in this row and changes only
                    ' at row 27, because row 26 has no Z side at all.
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.3
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø18"
                ElseIf CB_kh_BD.SelectedIndex = 26 Then
                    ' Rows 26, 36, 57, 59, 61 and 63 have no Z values; only the K side is filled.
                    KH_Z_d2 = ""
                    KH_Z_d2T = ""
                    KH_Z_m = ""
                    KH_Z_mT = ""
                    KH_Z_d3 = ""
                    ' This branch blanks Z before writing K, the reverse of row 24. Order within a
                    ' branch has no visible effect because the labels are updated only after End
                    ' Try, once the whole branch has run.
                    KH_K_d2 = "Ø32.7"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.3
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø19"
                ElseIf CB_kh_BD.SelectedIndex = 27 Then
                    KH_Z_d2 = "Ø30.3"
                    ' The "-0.25" Z band begins here and runs through row 39. Ø30.3 may lie from
                    ' 30.05 to 30.30.
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 1.3
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø44"
                    KH_K_d2 = "Ø33.7"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.3
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø20"
                ElseIf CB_kh_BD.SelectedIndex = 28 Then
                    KH_Z_d2 = "Ø32.3"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    ' Both widths jump from 1.3 to 1.7 at row 28 and keep that value through row
                    ' 37.
                    KH_Z_m = 1.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø46"

                    KH_K_d2 = "Ø35.7"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø22"
                ElseIf CB_kh_BD.SelectedIndex = 29 Then
                    KH_Z_d2 = "Ø33"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 1.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø48"

                    KH_K_d2 = "Ø37"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø23"
                ElseIf CB_kh_BD.SelectedIndex = 30 Then
                    KH_Z_d2 = "Ø34"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 1.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø49"

                    KH_K_d2 = "Ø38"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø24"
                ElseIf CB_kh_BD.SelectedIndex = 31 Then
                    KH_Z_d2 = "Ø35"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 1.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø50"

                    KH_K_d2 = "Ø39"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø25"
                ElseIf CB_kh_BD.SelectedIndex = 32 Then
                    KH_Z_d2 = "Ø36"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 1.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø51"

                    KH_K_d2 = "Ø40"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø26"
                ElseIf CB_kh_BD.SelectedIndex = 33 Then
                    KH_Z_d2 = "Ø37.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 1.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø53"

                    KH_K_d2 = "Ø42.5"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø27"
                ElseIf CB_kh_BD.SelectedIndex = 34 Then
                    KH_Z_d2 = "Ø39.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 1.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø56"

                    KH_K_d2 = "Ø44.5"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø29"
                ElseIf CB_kh_BD.SelectedIndex = 35 Then
                    KH_Z_d2 = "Ø42.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 1.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø59.4"

                    KH_K_d2 = "Ø47.5"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø31"
                ElseIf CB_kh_BD.SelectedIndex = 36 Then
                    KH_Z_d2 = ""
                    KH_Z_d2T = ""
                    KH_Z_m = ""
                    KH_Z_mT = ""
                    KH_Z_d3 = ""
                    KH_K_d2 = "Ø49.5"
                    KH_K_d2T = "+0.25" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø32"
                ElseIf CB_kh_BD.SelectedIndex = 37 Then
                    KH_Z_d2 = "Ø45.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 1.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø62.8"

                    KH_K_d2 = "Ø50.5"
                    ' The "+0.30" K band starts at row 37, three rows before the Z side moves to
                    ' "-0.30" at row 40. Ø50.5 may lie from 50.50 to 50.80.
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 1.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø33"
                ElseIf CB_kh_BD.SelectedIndex = 38 Then
                    KH_Z_d2 = "Ø47"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    ' Both widths become 2.2 at row 38. K keeps 2.2 through row 45, while Z keeps
                    ' it only through row 44.
                    KH_Z_m = 2.2
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø64.8"

                    KH_K_d2 = "Ø53"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.2
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø36"
                ElseIf CB_kh_BD.SelectedIndex = 39 Then
                    KH_Z_d2 = "Ø49"
                    KH_Z_d2T = " 0" & vbCr & "-0.25"
                    KH_Z_m = 2.2
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø67"

                    KH_K_d2 = "Ø55"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.2
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø38"
                ElseIf CB_kh_BD.SelectedIndex = 40 Then
                    KH_Z_d2 = "Ø52"
                    ' The "-0.30" Z band begins at row 40 and runs to row 53. Ø52 may lie from
                    ' 51.70 to 52.00.
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.2
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø70.4"

                    KH_K_d2 = "Ø58"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.2
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø40"
                ElseIf CB_kh_BD.SelectedIndex = 41 Then
                    KH_Z_d2 = "Ø53"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.2
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø71.7"

                    KH_K_d2 = "Ø59"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.2
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø41"
                ElseIf CB_kh_BD.SelectedIndex = 42 Then
                    KH_Z_d2 = "Ø55"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.2
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø73.6"

                    KH_K_d2 = "Ø61"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.2
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø43"
                ElseIf CB_kh_BD.SelectedIndex = 43 Then
                    KH_Z_d2 = "Ø57"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.2
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø75.8"

                    KH_K_d2 = "Ø63"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.2
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø44"
                ElseIf CB_kh_BD.SelectedIndex = 44 Then
                    KH_Z_d2 = "Ø59"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.2
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø79"

                    KH_K_d2 = "Ø65"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.2
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø45"
                ElseIf CB_kh_BD.SelectedIndex = 45 Then
                    KH_Z_d2 = "Ø60"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    ' Another row where the two widths differ: Z is 2.7 while K stays 2.2.
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø79.6"

                    KH_K_d2 = "Ø66"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.2
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø46"
                ElseIf CB_kh_BD.SelectedIndex = 46 Then
                    KH_Z_d2 = "Ø62"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø81.6"

                    KH_K_d2 = "Ø68"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    ' The K width reaches 2.7 here, one row after the Z width, and both stay at
                    ' 2.7 through row 60.
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø48"
                ElseIf CB_kh_BD.SelectedIndex = 47 Then
                    KH_Z_d2 = "Ø65"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø85"

                    KH_K_d2 = "Ø71"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø50"
                ElseIf CB_kh_BD.SelectedIndex = 48 Then
                    KH_Z_d2 = "Ø67"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø87.2"

                    KH_K_d2 = "Ø73"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø53"
                ElseIf CB_kh_BD.SelectedIndex = 49 Then
                    KH_Z_d2 = "Ø69"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø89.4"

                    KH_K_d2 = "Ø75"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø55"
                ElseIf CB_kh_BD.SelectedIndex = 50 Then
                    KH_Z_d2 = "Ø72"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø92.8"

                    KH_K_d2 = "Ø78"
                    KH_K_d2T = "+0.30" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø56"
                ElseIf CB_kh_BD.SelectedIndex = 51 Then
                    KH_Z_d2 = "Ø75"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø96.2"

                    KH_K_d2 = "Ø81"
                    ' The "+0.35" K band starts at row 51. The Z side keeps "-0.30" until row 54.
                    ' Ø81 may lie from 81.00 to 81.35.
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø60"
                ElseIf CB_kh_BD.SelectedIndex = 52 Then
                    KH_Z_d2 = "Ø76.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø98.2"

                    KH_K_d2 = "Ø83.5"
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø63"
                ElseIf CB_kh_BD.SelectedIndex = 53 Then
                    KH_Z_d2 = "Ø78.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.30"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø101"

                    KH_K_d2 = "Ø85.5"
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø65"
                ElseIf CB_kh_BD.SelectedIndex = 54 Then
                    KH_Z_d2 = "Ø81.5"
                    ' The "-0.35" Z band runs from here through row 60. Ø81.5 may lie from 81.15
                    ' to 81.50.
                    KH_Z_d2T = " 0" & vbCr & "-0.35"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø104"

                    KH_K_d2 = "Ø88.5"
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø68"
                ElseIf CB_kh_BD.SelectedIndex = 55 Then
                    KH_Z_d2 = "Ø84.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.35"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥Ø107.3"

                    KH_K_d2 = "Ø91.5"
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø70"
                ElseIf CB_kh_BD.SelectedIndex = 56 Then
                    KH_Z_d2 = "Ø86.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.35"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø110"

                    KH_K_d2 = "Ø93.5"
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø72"
                ElseIf CB_kh_BD.SelectedIndex = 57 Then
                    KH_Z_d2 = ""
                    KH_Z_d2T = ""
                    KH_Z_m = ""
                    KH_Z_mT = ""
                    KH_Z_d3 = ""
                    KH_K_d2 = "Ø95.5"
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø73"
                ElseIf CB_kh_BD.SelectedIndex = 58 Then
                    KH_Z_d2 = "Ø91.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.35"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø115"

                    KH_K_d2 = "Ø98.5"
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø75"
                ElseIf CB_kh_BD.SelectedIndex = 59 Then
                    KH_Z_d2 = ""
                    KH_Z_d2T = ""
                    KH_Z_m = ""
                    KH_Z_mT = ""
                    KH_Z_d3 = ""
                    KH_K_d2 = "Ø101.5"
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø78"
                ElseIf CB_kh_BD.SelectedIndex = 60 Then
                    KH_Z_d2 = "Ø96.5"
                    KH_Z_d2T = " 0" & vbCr & "-0.35"
                    KH_Z_m = 2.7
                    KH_Z_mT = "+0.14" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø121"

                    KH_K_d2 = "Ø103.5"
                    KH_K_d2T = "+0.35" & vbCr & " 0"
                    KH_K_m = 2.7
                    KH_K_mT = "+0.14" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø80"
                ElseIf CB_kh_BD.SelectedIndex = 61 Then
                    KH_Z_d2 = ""
                    KH_Z_d2T = ""
                    KH_Z_m = ""
                    KH_Z_mT = ""
                    KH_Z_d3 = ""
                    KH_K_d2 = "Ø106"
                    ' From row 61 the width tolerance changes from +0.14 to +0.18 and the diameter
                    ' tolerance grows to 0.54, on both sides. Any new row above this size has to
                    ' carry these values, not the ones from earlier rows.
                    KH_K_d2T = "+0.54" & vbCr & " 0"
                    ' From row 61 the K width is 3.2. Ø106 may lie from 106.00 to 106.54, and the
                    ' width from 3.20 to 3.38.
                    KH_K_m = 3.2
                    KH_K_mT = "+0.18" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø82"
                ElseIf CB_kh_BD.SelectedIndex = 62 Then
                    KH_Z_d2 = "Ø101"
                    ' The Z side takes the 0.54 band only at row 62, because row 61 has no Z
                    ' values. Ø101 may lie from 100.46 to 101.00.
                    KH_Z_d2T = " 0" & vbCr & "-0.54"
                    KH_Z_m = 3.2
                    KH_Z_mT = "+0.18" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø132"

                    KH_K_d2 = "Ø109"
                    KH_K_d2T = "+0.54" & vbCr & " 0"
                    KH_K_m = 3.2
                    KH_K_mT = "+0.18" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø83"
                ElseIf CB_kh_BD.SelectedIndex = 63 Then
                    KH_Z_d2 = ""
                    KH_Z_d2T = ""
                    KH_Z_m = ""
                    KH_Z_mT = ""
                    KH_Z_d3 = ""
                    KH_K_d2 = "Ø112"
                    KH_K_d2T = "+0.54" & vbCr & " 0"
                    KH_K_m = 3.2
                    KH_K_mT = "+0.18" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø86"
                ElseIf CB_kh_BD.SelectedIndex = 64 Then
                    ' This is the last branch of the table. A ComboBox item added after it would
                    ' reach the Else and show blank labels, so every new item needs a matching
                    ' ElseIf placed before the Else.
                    KH_Z_d2 = "Ø106"
                    KH_Z_d2T = " 0" & vbCr & "-0.54"
                    KH_Z_m = 3.2
                    KH_Z_mT = "+0.18" & vbCr & " 0"
                    KH_Z_d3 = "卡簧张开尺寸:≥ Ø136"

                    KH_K_d2 = "Ø114"
                    KH_K_d2T = "+0.54" & vbCr & " 0"
                    KH_K_m = 3.2
                    KH_K_mT = "+0.18" & vbCr & " 0"
                    KH_K_d3 = "卡簧收缩尺寸:≤ Ø88"
                Else

                    ' Any index beyond 64, or -1 when nothing is selected, lands here and blanks
                    ' both sides.
                    KH_Z_d2 = ""
                    KH_Z_d2T = ""
                    KH_Z_m = ""
                    KH_Z_mT = ""
                    KH_Z_d3 = ""

                    ' The K block is cleared separately from the Z block even here. Every path out
                    ' of the Try must leave all ten fields written, because the label copy below
                    ' reads them unconditionally.
                    KH_K_d2 = ""
                    KH_K_d2T = ""
                    KH_K_m = ""
                    KH_K_mT = ""
                    KH_K_d3 = ""
                End If
            Else

                ' Reached when Text is empty. All ten fields are cleared so no earlier row stays
                ' visible.
                KH_Z_d2 = ""
                ' Writing these fields does not change the screen by itself. The empty labels
                ' appear only when the copy after End Try runs, which happens on this path as on
                ' every other.
                KH_Z_d2T = ""
                KH_Z_m = ""
                KH_Z_mT = ""
                KH_Z_d3 = ""
                KH_K_d2 = ""
                KH_K_d2T = ""
                KH_K_m = ""
                KH_K_mT = ""
                KH_K_d3 = ""

            End If

        Catch ex As Exception
            ' If anything in the lookup throws, every field is reset. The labels then show blank
            ' instead of a mix of the old row and a partly written new one.
            KH_Z_d2 = ""
            ' The exception object is never read. The Catch only resets the fields and then falls
            ' through to the label copy, so a failure shows up on screen only as blank labels.
            KH_Z_d2T = ""
            KH_Z_m = ""
            KH_Z_mT = ""
            KH_Z_d3 = ""

            KH_K_d2 = ""
            KH_K_d2T = ""
            KH_K_m = ""
            KH_K_mT = ""
            KH_K_d3 = ""

        End Try

        ' Runs on every path, including after the Catch, so the labels always match the ten
        ' fields. Each label takes the field with the same suffix, and the order of these
        ' assignments has no effect.
        LB_KH_Z_d2.Content = KH_Z_d2
        ' Content takes the String as it is, so an empty field gives an empty label rather than
        ' any placeholder text.
        LB_KH_K_d2.Content = KH_K_d2

        ' The width labels show the text produced when the table assigned its number to the String
        ' field. No rounding or formatting happens at this point.
        LB_KH_Z_m.Content = KH_Z_m
        LB_KH_K_m.Content = KH_K_m

        ' LB_KH_Z_d3 receives the whole caption, including the "≥" sign. The label shows the bound
        ' direction without any extra markup or a second label.
        LB_KH_Z_d3.Content = KH_Z_d3

        ' The tolerance labels use a smaller font and sit beside their value label, which leaves
        ' room for the two-line text.
        LB_KH_Z_d2T.Content = KH_Z_d2T
        ' The K tolerance label gets text with the plus value on its first line, the reverse of
        ' the Z label above. Both therefore need the same room for two lines.
        LB_KH_K_d2T.Content = KH_K_d2T
        LB_KH_Z_mT.Content = KH_Z_mT
        LB_KH_K_mT.Content = KH_K_mT

        ' The K install-size label is written last. Like its Z partner, it is left empty whenever
        ' the selected row has no K side.
        LB_KH_K_d3.Content = KH_K_d3

    End Sub

End Class
