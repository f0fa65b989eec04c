' Hosts an eight-tab TabControl whose tab contents come from separate assemblies, loaded the first
' time each tab is shown. SelectionChanged stores the target grid (and, for tabs 0 to 2, a second
' grid) in the shared Gr100 fields, then calls the loader subs. The loaders map the selected index
' to a letter, load the matching DLL from the Module folder and add a new UserControl1 from it to
' that grid. One flag per tab stops a tab loading twice. Loaded restores the last selected tab
' from the current user's registry, and Unloaded writes it back.
Imports System.IO
Imports System
Imports System.Reflection
Imports System.Windows
Imports System.Windows.Controls
Imports Microsoft.Win32

Public Class UserControl1
    ''' <summary>
    ''' Bo1 to Bo8 mark tabs 0 to 7 as already loaded, and Bo00 marks that Loaded has started.
    ''' </summary>
    Dim Bo1, Bo2, Bo3, Bo4, Bo5, Bo6, Bo7, Bo8, Bo9, Bo10, Bo11, Bo12, Bo13, Bo14, Bo15, Bo00, BoZY As Boolean
    ''' <summary>
    ''' Gr100 and Gr100_ZY pass the target grids from SelectionChanged to the loaders, so they must
    ''' be set before each loader call.
    ''' </summary>
    Dim Gr100, Gr100_ZY As Grid, UCQ1 As String, UCQ100 As Int16
    Private Sub TC1_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles TC1.SelectionChanged
        ' Tab 0 is ignored until Loaded has run, because Loaded loads tab 0's two panes through
        ' this branch.
        If TC1.SelectedIndex = 0 Then
            If Bo00 = True Then
                If Bo1 = False Then
                    Gr100 = Gr1A
                    Gr100_ZY = Gr1A_ZY
                    Sub1_Dydll()
                    Sub1_ZYdll()
                    ' The flag is set even when a load fails, because the loaders swallow their
                    ' exceptions, so a failed tab is not retried on later visits.
                    Bo1 = True
                    Exit Sub
                End If
            End If
        End If
        If TC1.SelectedIndex = 1 Then
            If Bo2 = False Then
                Gr100 = Gr1B
                Gr100_ZY = Gr1B_ZY
                Sub1_Dydll()
                Sub1_ZYdll()
                Bo2 = True
                Exit Sub
            End If
        End If
        If TC1.SelectedIndex = 2 Then
            If Bo3 = False Then
                Gr100 = Gr1C
                Gr100_ZY = Gr1C_ZY
                Sub1_Dydll()
                Sub1_ZYdll()
                Bo3 = True
                Exit Sub
            End If
        End If
        ' Tabs 3 to 7 have only one pane, so only Sub1_Dydll runs for them.
        If TC1.SelectedIndex = 3 Then
            If Bo4 = False Then
                Gr100 = Gr1D
                Sub1_Dydll()
                Bo4 = True
                Exit Sub
            End If
        End If
        If TC1.SelectedIndex = 4 Then
            If Bo5 = False Then
                Gr100 = Gr1E
                Sub1_Dydll()
                Bo5 = True
                Exit Sub
            End If
        End If
        If TC1.SelectedIndex = 5 Then
            If Bo6 = False Then
                Gr100 = Gr1F
                Sub1_Dydll()
                Bo6 = True
                Exit Sub
            End If
        End If
        If TC1.SelectedIndex = 6 Then
            If Bo7 = False Then
                Gr100 = Gr1G
                Sub1_Dydll()
                Bo7 = True
                Exit Sub
            End If
        End If
        If TC1.SelectedIndex = 7 Then
            If Bo8 = False Then
                Gr100 = Gr1H
                Sub1_Dydll()
                Bo8 = True
                Exit Sub
            End If
        End If
    End Sub
    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)
        If Bo00 = False Then
            Try
                Bo00 = True
                ' Tab 0 loads its two panes through the same branch as a later selection, which
                ' also sets Bo1.
                TC1_SelectionChanged(TC1, Nothing)
                ' If the registry key is missing, key is Nothing and the exception skips the
                ' restore, leaving tab 0 selected.
                UCQ1 = 0
                Dim key As RegistryKey
                key = Registry.CurrentUser.OpenSubKey("Software\R\Rmd 3.0", True)
                UCQ1 = key.GetValue("UCQ1")
                key.Close()
                Bo00 = True
                ' Setting a different index raises SelectionChanged, which loads that tab; for
                ' example, a stored 3 selects tab 3 and loads UC1D.dll into Gr1D.
                TC1.SelectedIndex = UCQ1
            Catch ex As Exception
            End Try
            Bo00 = True
        End If
    End Sub
    Sub Sub1_Dydll()
        Try

            ' The index is read here rather than passed in; for example, index 2 gives "C", which
            ' loads Module\UC1C.dll and creates UC1C.UserControl1.
            UCQ100 = TC1.SelectedIndex
            SUB1_123toABC()
            Dim ax As Assembly, Type1 As Type
            ' The path is built from the executable's folder, not from the working directory.
            ax = Assembly.UnsafeLoadFrom(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) + "\Module\UC1" + UCQ1 + ".dll")
            Type1 = ax.GetType("UC1" + UCQ1 + ".UserControl1")
            Dim obj As Object = ax.CreateInstance(Type1.FullName)
            ' Children.Add needs a UIElement, so any other type throws, and the exception is
            ' swallowed.
            Gr100.Children.Add(obj)
        Catch ex As Exception

        End Try
    End Sub
    Sub Sub1_ZYdll()
        Try

            UCQ100 = TC1.SelectedIndex
            SUB1_123toABC()
            Dim ax As Assembly, Type1 As Type
            ' The _ZY suffix goes on both the file and the namespace, so tab 0 loads UC1A_ZY.dll
            ' and adds UC1A_ZY.UserControl1 to Gr100_ZY.
            ax = Assembly.UnsafeLoadFrom(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) + "\Module\UC1" + UCQ1 + "_ZY.dll")
            Type1 = ax.GetType("UC1" + UCQ1 + "_ZY.UserControl1")
            Dim obj As Object = ax.CreateInstance(Type1.FullName)
            Gr100_ZY.Children.Add(obj)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub UserControl_Unloaded(sender As Object, e As RoutedEventArgs)
        Try
            ' The index is stored under the same key and value name that Loaded reads.
            Registry.SetValue("HKEY_CURRENT_USER\Software\R\Rmd" + " 3.0", "UCQ1", TC1.SelectedIndex)
        Catch ex As Exception
        End Try
    End Sub
    Sub SUB1_123toABC()
        ' An index outside 0 to 7, such as -1 when no tab is selected, leaves UCQ1 unchanged.
        If UCQ100 = 0 Then
            UCQ1 = "A"
        End If
        If UCQ100 = 1 Then
            UCQ1 = "B"
        End If
        If UCQ100 = 2 Then
            UCQ1 = "C"
        End If
        If UCQ100 = 3 Then
            UCQ1 = "D"
        End If
        If UCQ100 = 4 Then
            UCQ1 = "E"
        End If
        If UCQ100 = 5 Then
            UCQ1 = "F"
        End If
        If UCQ100 = 6 Then
            UCQ1 = "G"
        End If
        If UCQ100 = 7 Then
            UCQ1 = "H"
        End If
    End Sub
End Class
