Imports System.IO
Imports System.Reflection
Imports System.Windows
Imports System.Windows.Controls

''' <summary>
''' Each tab gets its control from Module\UC4&lt;letter&gt;.dll the first time it is selected.
''' </summary>
Public Class UserControl1
    ''' <summary>
    ''' Set once tab 0's control has been requested, so reselecting that tab never loads its
    ''' assembly a second time.
    ''' </summary>
    Dim Bo1 As Boolean
    Private Sub TC4_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles TC4.SelectionChanged
        If TC4.SelectedIndex = 0 And Bo1 = False Then
            Bo1 = True
            Sub4_Dydll("A", Gr4A)
        End If
    End Sub
    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)
        ' Loads the first tab on start-up; the handler never reads its event argument, so passing
        ' Nothing is enough.
        TC4_SelectionChanged(TC4, Nothing)
    End Sub
    Sub Sub4_Dydll(UCQ4 As String, Gr400 As Grid)
        Try
            Dim ax As Assembly, Type1 As Type
            ' Trimming the trailing backslash avoids a doubled separator, so "A" resolves to
            ' BaseDirectory\Module\UC4A.dll.
            ax = Assembly.UnsafeLoadFrom(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) + "\Module\UC4" + UCQ4 + ".dll")
            ' The type is looked up as UC4<letter>.UserControl1, for example UC4A.UserControl1.
            Type1 = ax.GetType("UC4" + UCQ4 + ".UserControl1")
            Dim obj As Object = ax.CreateInstance(Type1.FullName)
            Gr400.Children.Add(obj)
        Catch ex As Exception

        End Try
    End Sub
End Class
