Imports System.IO
Imports System.Reflection
Imports System.Windows
Imports System.Windows.Controls

''' <summary>
''' Each tab gets its control from Module\UC3&lt;letter&gt;.dll the first time it is selected.
''' </summary>
Public Class UserControl1
    ''' <summary>
    ''' Each flag is set before its dll is loaded, so a tab's dll is tried at most once per control,
    ''' even when that try fails.
    ''' </summary>
    Dim Bo1, Bo2, Bo3 As Boolean
    Private Sub TC3_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles TC3.SelectionChanged
        If TC3.SelectedIndex = 0 And Bo1 = False Then
            Bo1 = True
            Sub3_Dydll("A", Gr3A)
        ElseIf TC3.SelectedIndex = 1 And Bo2 = False Then
            Bo2 = True
            Sub3_Dydll("B", Gr3B)
        ElseIf TC3.SelectedIndex = 2 And Bo3 = False Then
            Bo3 = True
            Sub3_Dydll("C", Gr3C)
        End If
    End Sub
    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)
        ' Loads the tab that is selected at startup. e is passed as Nothing, which the handler
        ' never reads.
        TC3_SelectionChanged(TC3, Nothing)
    End Sub
    Sub Sub3_Dydll(UCQ3 As String, Gr300 As Grid)
        Try
            Dim ax As Assembly, Type1 As Type
            ' Trimming the trailing backslash before adding "\Module" gives exactly one separator,
            ' whether or not BaseDirectory ends in one.
            ax = Assembly.UnsafeLoadFrom(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) + "\Module\UC3" + UCQ3 + ".dll")
            ' A missing type leaves Type1 Nothing, so the next line throws and the Catch leaves
            ' the grid empty.
            Type1 = ax.GetType("UC3" + UCQ3 + ".UserControl1")
            Dim obj As Object = ax.CreateInstance(Type1.FullName)
            Gr300.Children.Add(obj)
        Catch ex As Exception

        End Try
    End Sub
End Class
