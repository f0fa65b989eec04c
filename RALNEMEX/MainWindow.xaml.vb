' Hosts up to sixteen tab pages whose contents come from plug-in assemblies, and remembers between
' runs which module was last opened. On load, a zero-interval timer reads the saved module number
' from the registry and selects that tab. The tab's SelectionChanged handler then loads the
' matching Module\UCn.dll into the tab's grid, once per tab per run. The UCQ0 field links the two:
' Sub0_Dydll sets it and DispatcherTimer_Tick2 writes it back before the process ends.
Imports Microsoft.Win32
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media.Animation
Imports System.Windows.Threading
Imports System.IO

Partial Public Class MainWindow

    ''' <summary>
    ''' One flag per tab index 0 to 15, set once that tab's module has been loaded, so each assembly
    ''' is loaded and instantiated at most once per run.
    ''' </summary>
    Dim Bo1 As Boolean
    Dim Bo2 As Boolean
    Dim Bo3 As Boolean
    Dim Bo4 As Boolean
    Dim Bo5 As Boolean
    Dim Bo6 As Boolean
    Dim Bo7 As Boolean
    Dim Bo8 As Boolean
    Dim Bo9 As Boolean
    Dim Bo10 As Boolean
    Dim Bo11 As Boolean
    Dim Bo12 As Boolean
    Dim Bo13 As Boolean
    Dim Bo14 As Boolean
    Dim Bo15 As Boolean
    Dim Bo16 As Boolean


    ''' <summary>
    ''' True only if the startup registry read succeeded; it decides whether UCQ0 or the default 1
    ''' is saved on exit.
    ''' </summary>
    Dim BoQD As Boolean
    Dim BoZY As Boolean
    ''' <summary>
    ''' Mirrors Topmost so WT can toggle it; it starts True, and the handlers keep WT.Text at "T"
    ''' while it is True and "B" while it is False.
    ''' </summary>
    Dim MT As Boolean = True

    ''' <summary>
    ''' Target grid for the next Sub0_Dydll call, so it must be assigned before that call.
    ''' </summary>
    Dim Gr000 As Grid

    Dim QD As New DispatcherTimer() '定时器启动
    Dim GB As New DispatcherTimer() '定时器启动
    ''' <summary>
    ''' 1-based module number, one more than the tab index, for example tab 3 gives module 4.
    ''' </summary>
    Dim UCQ0 As Int16


    ''' <summary>
    ''' Starts the exit sequence: the handler is attached here, and after one second
    ''' DispatcherTimer_Tick2 saves the module number and ends the process.
    ''' </summary>
    Private Sub X_MouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs) Handles X.MouseLeftButtonDown
        Gr00.Children.Remove(Bd0)
        R.Visibility = Visibility.Hidden
        AddHandler GB.Tick, AddressOf DispatcherTimer_Tick2
        GB.Interval = New TimeSpan(0, 0, 1)
        GB.Start()
    End Sub

    ''' <summary>
    ''' A zero interval makes DispatcherTimer_Tick1 run on an early dispatcher pass after loading,
    ''' rather than inside the Loaded event itself.
    ''' </summary>
    Private Sub R_Loaded(sender As Object, e As RoutedEventArgs) Handles R.Loaded
        AddHandler QD.Tick, AddressOf DispatcherTimer_Tick1
        QD.Interval = New TimeSpan(0, 0, 0)
        QD.Start()
        R.Left -= 100
    End Sub

    Private Sub X_MouseMove(sender As Object, e As MouseEventArgs) Handles X.MouseMove
        X.Opacity = 1
    End Sub

    Private Sub X_MouseLeave(sender As Object, e As MouseEventArgs) Handles X.MouseLeave
        X.Opacity = 0.5
    End Sub

    Private Sub Gr0_BuZY_MouseLeave(sender As Object, e As MouseEventArgs) Handles Gr0_BuZY.MouseLeave
        Gr0_BuZY.Opacity = 0.4
    End Sub

    Private Sub Gr0_BuZY_MouseMove(sender As Object, e As MouseEventArgs) Handles Gr0_BuZY.MouseMove
        Gr0_BuZY.Opacity = 1
    End Sub

    ''' <summary>
    ''' Toggles R between widths 1070 and 600, and the glyph shows which way the next click goes.
    ''' </summary>
    Private Sub Gr0_BuZY_MouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs) Handles Gr0_BuZY.MouseLeftButtonDown

        If BoZY = False Then
            R.Width = 1070
            ZY.Text = "«"
            BoZY = True
        Else
            R.Width = 600
            ZY.Text = "»"
            BoZY = False
        End If

    End Sub

    Private Sub WT_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles WT.MouseLeftButtonUp

        If MT = False Then
            Me.Topmost = True
            MT = True

            WT.Text = "T"
        Else
            Me.Topmost = False
            MT = False
            WT.Text = "B"
        End If
    End Sub

    Private Sub WT_MouseLeave(sender As Object, e As MouseEventArgs) Handles WT.MouseLeave
        WT.Opacity = 0.4
    End Sub

    Private Sub WT_MouseMove(sender As Object, e As MouseEventArgs) Handles WT.MouseMove
        WT.Opacity = 1
    End Sub

    Private Sub ___MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles __.MouseLeftButtonUp
        Me.WindowState = WindowState.Minimized
    End Sub

    Private Sub ___MouseLeave(sender As Object, e As MouseEventArgs) Handles __.MouseLeave
        __.Opacity = 0.4
    End Sub

    Private Sub ___MouseMove(sender As Object, e As MouseEventArgs) Handles __.MouseMove
        __.Opacity = 1
    End Sub

    ''' <summary>
    ''' DragMove needs the left button held down, which this event guarantees.
    ''' </summary>
    Private Sub ms_MouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs) Handles ms.MouseLeftButtonDown
        DragMove()
    End Sub

    Private Sub Bd0_MouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs) Handles Bd0.MouseLeftButtonDown
        DragMove()
    End Sub

    '切换模块

    Private Sub TC0_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles TC0.SelectionChanged
        ' Each branch records its grid and loads the module only on the first visit, so switching
        ' back to a loaded tab does nothing here.
        If TC0.SelectedIndex = 0 Then
            If Bo1 = False Then
                Gr000 = Gr1
                Bo1 = True
                Sub0_Dydll()
            End If
        ElseIf TC0.SelectedIndex = 1 Then
            If Bo2 = False Then
                Bo2 = True
                Gr000 = Gr2
                Sub0_Dydll()
            End If
        ElseIf TC0.SelectedIndex = 2 Then
            If Bo3 = False Then
                Gr000 = Gr3
                Bo3 = True
                Sub0_Dydll()
            End If
        ElseIf TC0.SelectedIndex = 3 Then
            If Bo4 = False Then
                Gr000 = Gr4
                Bo4 = True
                Sub0_Dydll()
            End If
        ElseIf TC0.SelectedIndex = 4 Then
            If Bo5 = False Then
                Gr000 = Gr5
                Bo5 = True
                Sub0_Dydll()
            End If
        ElseIf TC0.SelectedIndex = 5 Then
            If Bo6 = False Then
                Gr000 = Gr6
                Bo6 = True
                Sub0_Dydll()
            End If
        ElseIf TC0.SelectedIndex = 6 Then
            If Bo7 = False Then
                Gr000 = Gr7
                Bo7 = True
                Sub0_Dydll()
            End If

        ElseIf TC0.SelectedIndex = 7 Then
            If Bo8 = False Then
                Gr000 = Gr8
                Bo8 = True
                Sub0_Dydll()
            End If

        ElseIf TC0.SelectedIndex = 8 Then
            If Bo9 = False Then
                Gr000 = Gr9
                Bo9 = True
                Sub0_Dydll()
            End If

        ElseIf TC0.SelectedIndex = 9 Then
            If Bo10 = False Then
                Gr000 = Gr10
                Bo10 = True
                Sub0_Dydll()
            End If

        ElseIf TC0.SelectedIndex = 10 Then
            If Bo11 = False Then
                Gr000 = Gr11
                Bo11 = True
                Sub0_Dydll()
            End If

        ElseIf TC0.SelectedIndex = 11 Then
            If Bo12 = False Then
                Gr000 = Gr12
                Bo12 = True
                Sub0_Dydll()
            End If

        ElseIf TC0.SelectedIndex = 12 Then
            If Bo13 = False Then
                Gr000 = Gr13
                Bo13 = True
                Sub0_Dydll()
            End If
        ElseIf TC0.SelectedIndex = 13 Then
            If Bo14 = False Then
                Gr000 = Gr14
                Bo14 = True
                Sub0_Dydll()
            End If
        ElseIf TC0.SelectedIndex = 14 Then
            ' Unlike the other branches, this one clears Topmost on every selection of tab 14,
            ' even when the module is already loaded.
            R.Topmost = False
            MT = False
            WT.Text = "B"
            If Bo15 = False Then
                Gr000 = Gr15
                Bo15 = True
                Sub0_Dydll()
            End If
        ElseIf TC0.SelectedIndex = 15 Then
            If Bo16 = False Then
                Gr000 = Gr16
                Bo16 = True
                Sub0_Dydll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads module UC(n).dll for the selected tab n-1 and adds its UserControl1 instance to Gr000;
    ''' UCQ0 changes only here, so it records the most recently first-loaded tab.
    ''' </summary>
    Sub Sub0_Dydll()
        Try
            UCQ0 = TC0.SelectedIndex + 1
            ' The path is built from the executable's folder, not from the working directory.
            Dim path As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & "\Module\" & "UC" & UCQ0 & ".dll"
            Dim ass As Reflection.Assembly = Reflection.Assembly.UnsafeLoadFrom(path)
            ' GetType returns Nothing when the type is absent, so the FullName access throws and
            ' the Catch leaves the grid unchanged.
            Dim mytype As Type = ass.GetType("UC" & UCQ0 & ".UserControl1")
            Dim myobj As Object = ass.CreateInstance(mytype.FullName)
            ' myobj is typed Object, so the conversion to a child element happens at run time and
            ' throws, and is caught, if the instance is not one.
            Gr000.Children.Add(myobj)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the last module: a stored value of 4 selects tab 3, which raises SelectionChanged
    ''' and loads UC4.dll.
    ''' </summary>
    Sub DispatcherTimer_Tick1(sender As Object, e As EventArgs)
        QD.Stop()
        Try
            Dim rkey As RegistryKey = Registry.CurrentUser
            ' OpenSubKey returns Nothing when the key does not exist, so the next line throws and
            ' BoQD stays False.
            rkey = rkey.OpenSubKey("Software\R\Rmd 3.0", True)
            UCQ0 = rkey.GetValue("UCQ0")
            rkey.Close()

            TC0.SelectedIndex = UCQ0 - 1
            BoQD = True
        Catch ex As Exception

        End Try
        ' Detaching makes sure the restore runs only once, even if the timer is started again.
        RemoveHandler QD.Tick, AddressOf DispatcherTimer_Tick1

        ms.Content = ""
        TC0.Visibility = Me.Visibility
    End Sub

    ''' <summary>
    ''' Saves UCQ0 when the startup restore worked, and otherwise saves 1 so the next run opens tab
    ''' 0; if saving UCQ0 throws, 1 is written instead.
    ''' </summary>
    Sub DispatcherTimer_Tick2(sender As Object, e As EventArgs) '关闭
        GB.Stop()
        If BoQD = True Then
            Try
                Registry.SetValue("HKEY_CURRENT_USER\Software\R\Rmd 3.0", "UCQ0", UCQ0)
            Catch ex As Exception
                Registry.SetValue("HKEY_CURRENT_USER\Software\R\Rmd 3.0", "UCQ0", 1)
            End Try
        Else
            Registry.SetValue("HKEY_CURRENT_USER\Software\R\Rmd 3.0", "UCQ0", 1)
        End If
        End

    End Sub


End Class
