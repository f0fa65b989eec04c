' Eight launcher slots share one pattern, told apart by the digit suffix on every control and
' field. ZDY_Bn opens a slot for editing by showing its name box TB_ZMn and path box TB_ZLn and
' raising the flag ZDY_BOn. ZDY_Dn empties the slot, dims its button and lowers the flag. The
' click handlers read that flag: while it is raised, a click commits the typed path into ZDYapn
' and the name into ZDYmzn, sets the caption and icon, and lowers the flag; once it is lowered, a
' click hands the stored path to Process.Start. ZDY_G is called after a slot's path or name field
' changes.
Imports System.IO
Imports System.Windows.Shell
Imports UC15.DWMdll
Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Puts slot 1 into edit mode, so the next BT_Z1 click runs the commit branch of ZDY_Z1 instead
    ''' of launching. The text boxes are not cleared here, so the previous name and path reappear
    ''' for editing.
    ''' </summary>
    Public Sub ZDY_B1()
        LB_ZM1.Visibility = Visibility.Visible
        LB_ZL1.Visibility = Visibility.Visible
        TB_ZM1.Visibility = Visibility.Visible
        TB_ZL1.Visibility = Visibility.Visible
        BT_Z1.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z1.Opacity = 1
        BT_Z1.Content = "√ "
        IM_ZDY1.Source = Nothing
        ' The flag is the only thing ZDY_Z1 checks to choose between committing and launching.
        ZDY_BO1 = True
    End Sub
    ''' <summary>
    ''' Returns slot 1 to the empty state. ZDY_G runs while ZDY_BO1 still holds its old value,
    ''' because the flag is lowered only afterwards. The text boxes are hidden but keep their text,
    ''' and ZDYmz1 is left unchanged.
    ''' </summary>
    Public Sub ZDY_D1()
        LB_ZM1.Visibility = Visibility.Hidden
        LB_ZL1.Visibility = Visibility.Hidden
        TB_ZM1.Visibility = Visibility.Hidden
        TB_ZL1.Visibility = Visibility.Hidden
        IM_ZDY1.Source = Nothing
        BT_Z1.Content = ""
        BT_Z1.Opacity = 0.2
        ' With ZDYap1 set to Nothing, a later launch-mode click makes Process.Start throw, and
        ' ZDY_Z1 falls through to ZDYap1_2.
        ZDYap1 = Nothing
        ZDY_G()
        ZDY_BO1 = False

    End Sub
    ''' <summary>
    ''' Commits the edit or launches, depending on ZDY_BO1.
    ''' </summary>
    Public Sub ZDY_Z1() Handles BT_Z1.Click
        If ZDY_BO1 = True Then
            ' The path is stored before the emptiness check, so an empty box replaces any earlier
            ' path with an empty string.
            ZDYap1 = TB_ZL1.Text
            If TB_ZL1.Text <> "" Then
                ' The caption is chosen in this order: the name box, then the file name from the
                ' path, then the raw path. For example, "C:\Tools\app.exe" with no name shows
                ' "app.exe", while "C:\Tools\" makes GetFileName return "", so the full text is
                ' shown.
                If TB_ZM1.Text <> "" Then
                    BT_Z1.Content = TB_ZM1.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL1.Text) <> "" Then
                            BT_Z1.Content = Path.GetFileName(TB_ZL1.Text)
                        Else
                            BT_Z1.Content = TB_ZL1.Text
                        End If

                    Catch ex As Exception
                        BT_Z1.Content = TB_ZL1.Text
                    End Try
                End If
                BT_Z1.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' If the icon cannot be loaded, the slot is left with no image rather than the
                    ' commit being aborted.
                    IM_ZDY1.Source = GetIcon(ZDYap1)
                Catch ex As Exception
                    IM_ZDY1.Source = Nothing
                End Try
                ' This call sees the new ZDYap1 but the old ZDYmz1. The second call at the end of
                ' the branch sees both.
                ZDY_G()
                BT_Z1.Opacity = 1
                BT_Z1.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' Lowering the flag switches the next click to launch mode.
                ZDY_BO1 = False
            Else
                ' An empty path blanks and dims the button but leaves ZDY_BO1 True, so the slot
                ' stays in edit mode even though its editors are hidden below.
                BT_Z1.Content = ""
                BT_Z1.Opacity = 0.2
            End If
            ' These steps run whether or not a path was entered.
            IM_ZDY1.Visibility = Visibility.Visible
            TB_ZM1.Visibility = Visibility.Hidden
            TB_ZL1.Visibility = Visibility.Hidden
            LB_ZM1.Visibility = Visibility.Hidden
            LB_ZL1.Visibility = Visibility.Hidden
            ' The name box is stored even when it is empty. In that case the caption came from the
            ' path instead.
            ZDYmz1 = TB_ZM1.Text
            ZDY_G()
        Else
            Try
                ' If starting ZDYap1 throws, for example when it is empty, Nothing or points to a
                ' missing file, ZDYap1_2 is tried. A second failure is swallowed, so the click
                ' then does nothing visible.
                Process.Start(ZDYap1)
            Catch ex As Exception
                Try
                    Process.Start(ZDYap1_2)
                Catch ex1 As Exception

                End Try
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 2. ZDY_BO2 makes the next BT_Z2 click commit rather than launch.
    ''' </summary>
    Public Sub ZDY_B2()
        LB_ZM2.Visibility = Visibility.Visible
        LB_ZL2.Visibility = Visibility.Visible
        TB_ZM2.Visibility = Visibility.Visible
        TB_ZL2.Visibility = Visibility.Visible
        BT_Z2.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z2.Opacity = 1
        BT_Z2.Content = "√ "
        IM_ZDY2.Source = Nothing
        ZDY_BO2 = True
    End Sub
    ''' <summary>
    ''' Empties slot 2. ZDYap2 becomes Nothing before ZDY_G runs, and ZDY_BO2 is lowered after it.
    ''' </summary>
    Public Sub ZDY_D2()


        LB_ZM2.Visibility = Visibility.Hidden
        LB_ZL2.Visibility = Visibility.Hidden
        TB_ZM2.Visibility = Visibility.Hidden
        TB_ZL2.Visibility = Visibility.Hidden
        IM_ZDY2.Source = Nothing
        BT_Z2.Content = ""
        BT_Z2.Opacity = 0.2
        ZDYap2 = Nothing
        ZDY_G()
        ZDY_BO2 = False
    End Sub
    ''' <summary>
    ''' Commit or launch for slot 2, chosen by ZDY_BO2.
    ''' </summary>
    Public Sub ZDY_Z2() Handles BT_Z2.Click
        If ZDY_BO2 = True Then
            ' An empty box is stored as an empty string and overwrites the previous path.
            ZDYap2 = TB_ZL2.Text
            If TB_ZL2.Text <> "" Then
                ' The caption falls back from the name to the file name to the raw path text.
                If TB_ZM2.Text <> "" Then
                    BT_Z2.Content = TB_ZM2.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL2.Text) <> "" Then
                            BT_Z2.Content = Path.GetFileName(TB_ZL2.Text)
                        Else
                            BT_Z2.Content = TB_ZL2.Text
                        End If

                    Catch ex As Exception
                        BT_Z2.Content = TB_ZL2.Text
                    End Try
                End If
                BT_Z2.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY2.Source = GetIcon(ZDYap2)
                Catch ex As Exception
                    IM_ZDY2.Source = Nothing
                End Try
                ZDY_G()
                BT_Z2.Opacity = 1
                BT_Z2.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' The flag is lowered only when a non-empty path was committed.
                ZDY_BO2 = False
            Else
                ' An empty path leaves ZDY_BO2 True, so the next click commits again instead of
                ' launching.
                BT_Z2.Content = ""
                BT_Z2.Opacity = 0.2
            End If
            IM_ZDY2.Visibility = Visibility.Visible
            TB_ZM2.Visibility = Visibility.Hidden
            TB_ZL2.Visibility = Visibility.Hidden
            LB_ZM2.Visibility = Visibility.Hidden
            LB_ZL2.Visibility = Visibility.Hidden
            ' The name is stored after the first ZDY_G call of the success branch. The call below
            ' runs with it updated.
            ZDYmz2 = TB_ZM2.Text
            ZDY_G()
        Else
            Try
                ' Slot 2 has no second path to try, so a failed start is swallowed and the click
                ' has no effect.
                Process.Start(ZDYap2)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 3. The text boxes reappear with whatever text they last held.
    ''' </summary>
    Public Sub ZDY_B3()


        LB_ZM3.Visibility = Visibility.Visible
        LB_ZL3.Visibility = Visibility.Visible
        TB_ZM3.Visibility = Visibility.Visible
        TB_ZL3.Visibility = Visibility.Visible
        BT_Z3.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z3.Opacity = 1
        BT_Z3.Content = "√ "
        IM_ZDY3.Source = Nothing
        ZDY_BO3 = True
    End Sub
    ''' <summary>
    ''' Empties slot 3. The hidden text boxes keep their contents for the next ZDY_B3.
    ''' </summary>
    Public Sub ZDY_D3()


        LB_ZM3.Visibility = Visibility.Hidden
        LB_ZL3.Visibility = Visibility.Hidden
        TB_ZM3.Visibility = Visibility.Hidden
        TB_ZL3.Visibility = Visibility.Hidden
        IM_ZDY3.Source = Nothing
        BT_Z3.Content = ""
        BT_Z3.Opacity = 0.2
        ZDYap3 = Nothing
        ZDY_G()
        ZDY_BO3 = False
    End Sub
    ''' <summary>
    ''' Commit or launch for slot 3, chosen by ZDY_BO3.
    ''' </summary>
    Public Sub ZDY_Z3() Handles BT_Z3.Click
        If ZDY_BO3 = True Then
            ' The text is copied before the emptiness check, so clearing the box and committing
            ' erases the stored path.
            ZDYap3 = TB_ZL3.Text
            If TB_ZL3.Text <> "" Then
                If TB_ZM3.Text <> "" Then
                    BT_Z3.Content = TB_ZM3.Text
                Else
                    ' A path ending in a separator gives an empty file name, so the whole path is
                    ' shown instead.
                    Try
                        If Path.GetFileName(TB_ZL3.Text) <> "" Then
                            BT_Z3.Content = Path.GetFileName(TB_ZL3.Text)
                        Else
                            BT_Z3.Content = TB_ZL3.Text
                        End If

                    Catch ex As Exception
                        BT_Z3.Content = TB_ZL3.Text
                    End Try
                End If
                BT_Z3.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' The icon is looked up from the committed path. Any exception leaves the
                    ' image empty.
                    IM_ZDY3.Source = GetIcon(ZDYap3)
                Catch ex As Exception
                    IM_ZDY3.Source = Nothing
                End Try
                ZDY_G()
                BT_Z3.Opacity = 3
                BT_Z3.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO3 = False
            Else
                ' An empty path keeps slot 3 in edit mode with a blank, dimmed button.
                BT_Z3.Content = ""
                BT_Z3.Opacity = 0.2
            End If
            IM_ZDY3.Visibility = Visibility.Visible
            TB_ZM3.Visibility = Visibility.Hidden
            TB_ZL3.Visibility = Visibility.Hidden
            LB_ZM3.Visibility = Visibility.Hidden
            LB_ZL3.Visibility = Visibility.Hidden
            ZDYmz3 = TB_ZM3.Text
            ZDY_G()
        Else
            Try
                ' With an empty or Nothing ZDYap3, Process.Start throws. The catch discards the
                ' error.
                Process.Start(ZDYap3)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 4. The right-aligned check mark replaces the caption until the next
    ''' click.
    ''' </summary>
    Public Sub ZDY_B4()
        LB_ZM4.Visibility = Visibility.Visible
        LB_ZL4.Visibility = Visibility.Visible
        TB_ZM4.Visibility = Visibility.Visible
        TB_ZL4.Visibility = Visibility.Visible
        BT_Z4.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z4.Opacity = 1
        BT_Z4.Content = "√ "
        IM_ZDY4.Source = Nothing
        ZDY_BO4 = True
    End Sub
    ''' <summary>
    ''' Empties slot 4. ZDY_G is called between clearing the path and lowering the flag.
    ''' </summary>
    Public Sub ZDY_D4()
        LB_ZM4.Visibility = Visibility.Hidden
        LB_ZL4.Visibility = Visibility.Hidden
        TB_ZM4.Visibility = Visibility.Hidden
        TB_ZL4.Visibility = Visibility.Hidden
        IM_ZDY4.Source = Nothing
        BT_Z4.Content = ""
        BT_Z4.Opacity = 0.2
        ZDYap4 = Nothing
        ZDY_G()
        ZDY_BO4 = False
    End Sub
    ''' <summary>
    ''' Commit or launch for slot 4, chosen by ZDY_BO4.
    ''' </summary>
    Public Sub ZDY_Z4() Handles BT_Z4.Click
        If ZDY_BO4 = True Then
            ' An empty box commits an empty string, not the earlier path.
            ZDYap4 = TB_ZL4.Text
            If TB_ZL4.Text <> "" Then
                If TB_ZM4.Text <> "" Then
                    BT_Z4.Content = TB_ZM4.Text
                Else
                    Try
                        ' The file-name part of the path is used when no name was typed.
                        If Path.GetFileName(TB_ZL4.Text) <> "" Then
                            BT_Z4.Content = Path.GetFileName(TB_ZL4.Text)
                        Else
                            BT_Z4.Content = TB_ZL4.Text
                        End If

                    Catch ex As Exception
                        BT_Z4.Content = TB_ZL4.Text
                    End Try
                End If
                BT_Z4.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' A failed icon lookup is caught so the rest of the commit still runs.
                    IM_ZDY4.Source = GetIcon(ZDYap4)
                Catch ex As Exception
                    IM_ZDY4.Source = Nothing
                End Try
                ZDY_G()
                BT_Z4.Opacity = 4
                BT_Z4.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO4 = False
            Else
                ' ZDY_BO4 remains True here, so the slot stays editable.
                BT_Z4.Content = ""
                BT_Z4.Opacity = 0.2
            End If
            IM_ZDY4.Visibility = Visibility.Visible
            TB_ZM4.Visibility = Visibility.Hidden
            TB_ZL4.Visibility = Visibility.Hidden
            LB_ZM4.Visibility = Visibility.Hidden
            LB_ZL4.Visibility = Visibility.Hidden
            ' ZDYmz4 may end up empty while the caption shows the file name.
            ZDYmz4 = TB_ZM4.Text
            ZDY_G()
        Else
            Try
                ' Launch failures for slot 4 are swallowed without a fallback.
                Process.Start(ZDYap4)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 5.
    ''' </summary>
    Public Sub ZDY_B5()


        LB_ZM5.Visibility = Visibility.Visible
        LB_ZL5.Visibility = Visibility.Visible
        TB_ZM5.Visibility = Visibility.Visible
        TB_ZL5.Visibility = Visibility.Visible
        BT_Z5.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z5.Opacity = 1
        BT_Z5.Content = "√ "
        IM_ZDY5.Source = Nothing
        ZDY_BO5 = True
    End Sub
    ''' <summary>
    ''' Empties slot 5. The path is set to Nothing, while the name field and text boxes are
    ''' untouched.
    ''' </summary>
    Public Sub ZDY_D5()


        LB_ZM5.Visibility = Visibility.Hidden
        LB_ZL5.Visibility = Visibility.Hidden
        TB_ZM5.Visibility = Visibility.Hidden
        TB_ZL5.Visibility = Visibility.Hidden
        IM_ZDY5.Source = Nothing
        BT_Z5.Content = ""
        BT_Z5.Opacity = 0.2
        ZDYap5 = Nothing
        ZDY_G()
        ZDY_BO5 = False
    End Sub
    ''' <summary>
    ''' Commit or launch for slot 5, chosen by ZDY_BO5.
    ''' </summary>
    Public Sub ZDY_Z5() Handles BT_Z5.Click
        If ZDY_BO5 = True Then
            ZDYap5 = TB_ZL5.Text
            If TB_ZL5.Text <> "" Then
                If TB_ZM5.Text <> "" Then
                    BT_Z5.Content = TB_ZM5.Text
                Else
                    Try
                        ' GetFileName is evaluated twice. An exception from either call lands in
                        ' the catch below.
                        If Path.GetFileName(TB_ZL5.Text) <> "" Then
                            BT_Z5.Content = Path.GetFileName(TB_ZL5.Text)
                        Else
                            BT_Z5.Content = TB_ZL5.Text
                        End If

                    Catch ex As Exception
                        BT_Z5.Content = TB_ZL5.Text
                    End Try
                End If
                BT_Z5.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY5.Source = GetIcon(ZDYap5)
                Catch ex As Exception
                    IM_ZDY5.Source = Nothing
                End Try
                ' Called with the new path in ZDYap5 before ZDYmz5 is refreshed.
                ZDY_G()
                BT_Z5.Opacity = 5
                BT_Z5.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO5 = False
            Else
                ' An empty path leaves the flag raised, so slot 5 keeps committing on each click.
                BT_Z5.Content = ""
                BT_Z5.Opacity = 0.2
            End If
            IM_ZDY5.Visibility = Visibility.Visible
            TB_ZM5.Visibility = Visibility.Hidden
            TB_ZL5.Visibility = Visibility.Hidden
            LB_ZM5.Visibility = Visibility.Hidden
            LB_ZL5.Visibility = Visibility.Hidden
            ZDYmz5 = TB_ZM5.Text
            ZDY_G()
        Else
            Try
                ' Any exception from starting ZDYap5 is ignored.
                Process.Start(ZDYap5)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 6.
    ''' </summary>
    Public Sub ZDY_B6()


        LB_ZM6.Visibility = Visibility.Visible
        LB_ZL6.Visibility = Visibility.Visible
        TB_ZM6.Visibility = Visibility.Visible
        TB_ZL6.Visibility = Visibility.Visible
        BT_Z6.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z6.Opacity = 1
        BT_Z6.Content = "√ "
        IM_ZDY6.Source = Nothing
        ZDY_BO6 = True
    End Sub
    ''' <summary>
    ''' Empties slot 6. The flag is cleared last, after ZDY_G has run.
    ''' </summary>
    Public Sub ZDY_D6()


        LB_ZM6.Visibility = Visibility.Hidden
        LB_ZL6.Visibility = Visibility.Hidden
        TB_ZM6.Visibility = Visibility.Hidden
        TB_ZL6.Visibility = Visibility.Hidden
        IM_ZDY6.Source = Nothing
        BT_Z6.Content = ""
        BT_Z6.Opacity = 0.2
        ZDYap6 = Nothing
        ZDY_G()
        ZDY_BO6 = False
    End Sub
    ''' <summary>
    ''' Commit or launch for slot 6, chosen by ZDY_BO6.
    ''' </summary>
    Public Sub ZDY_Z6() Handles BT_Z6.Click
        If ZDY_BO6 = True Then
            ' An empty box is committed as an empty string.
            ZDYap6 = TB_ZL6.Text
            If TB_ZL6.Text <> "" Then
                If TB_ZM6.Text <> "" Then
                    BT_Z6.Content = TB_ZM6.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL6.Text) <> "" Then
                            BT_Z6.Content = Path.GetFileName(TB_ZL6.Text)
                        Else
                            BT_Z6.Content = TB_ZL6.Text
                        End If

                    Catch ex As Exception
                        BT_Z6.Content = TB_ZL6.Text
                    End Try
                End If
                BT_Z6.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' A missing or unreadable target yields no icon instead of an error.
                    IM_ZDY6.Source = GetIcon(ZDYap6)
                Catch ex As Exception
                    IM_ZDY6.Source = Nothing
                End Try
                ZDY_G()
                BT_Z6.Opacity = 6
                BT_Z6.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO6 = False
            Else
                ' Without a path, slot 6 stays in edit mode.
                BT_Z6.Content = ""
                BT_Z6.Opacity = 0.2
            End If
            IM_ZDY6.Visibility = Visibility.Visible
            TB_ZM6.Visibility = Visibility.Hidden
            TB_ZL6.Visibility = Visibility.Hidden
            LB_ZM6.Visibility = Visibility.Hidden
            LB_ZL6.Visibility = Visibility.Hidden
            ZDYmz6 = TB_ZM6.Text
            ZDY_G()
        Else
            Try
                ' A failed start of ZDYap6 is swallowed.
                Process.Start(ZDYap6)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 7.
    ''' </summary>
    Public Sub ZDY_B7()


        LB_ZM7.Visibility = Visibility.Visible
        LB_ZL7.Visibility = Visibility.Visible
        TB_ZM7.Visibility = Visibility.Visible
        TB_ZL7.Visibility = Visibility.Visible
        BT_Z7.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z7.Opacity = 1
        BT_Z7.Content = "√ "
        IM_ZDY7.Source = Nothing
        ZDY_BO7 = True
    End Sub
    ''' <summary>
    ''' Empties slot 7 and lowers ZDY_BO7 after ZDY_G.
    ''' </summary>
    Public Sub ZDY_D7()


        LB_ZM7.Visibility = Visibility.Hidden
        LB_ZL7.Visibility = Visibility.Hidden
        TB_ZM7.Visibility = Visibility.Hidden
        TB_ZL7.Visibility = Visibility.Hidden
        IM_ZDY7.Source = Nothing
        BT_Z7.Content = ""
        BT_Z7.Opacity = 0.2
        ZDYap7 = Nothing
        ZDY_G()
        ZDY_BO7 = False
    End Sub
    ''' <summary>
    ''' Commit or launch for slot 7, chosen by ZDY_BO7.
    ''' </summary>
    Public Sub ZDY_Z7() Handles BT_Z7.Click
        If ZDY_BO7 = True Then
            ZDYap7 = TB_ZL7.Text
            If TB_ZL7.Text <> "" Then
                If TB_ZM7.Text <> "" Then
                    BT_Z7.Content = TB_ZM7.Text
                Else
                    Try
                        ' Falls back from the name box to the file name, then to the raw text.
                        If Path.GetFileName(TB_ZL7.Text) <> "" Then
                            BT_Z7.Content = Path.GetFileName(TB_ZL7.Text)
                        Else
                            BT_Z7.Content = TB_ZL7.Text
                        End If

                    Catch ex As Exception
                        BT_Z7.Content = TB_ZL7.Text
                    End Try
                End If
                BT_Z7.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY7.Source = GetIcon(ZDYap7)
                Catch ex As Exception
                    IM_ZDY7.Source = Nothing
                End Try
                ZDY_G()
                BT_Z7.Opacity = 7
                BT_Z7.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' The next BT_Z7 click will launch ZDYap7.
                ZDY_BO7 = False
            Else
                ' An empty path leaves ZDY_BO7 True.
                BT_Z7.Content = ""
                BT_Z7.Opacity = 0.2
            End If
            IM_ZDY7.Visibility = Visibility.Visible
            TB_ZM7.Visibility = Visibility.Hidden
            TB_ZL7.Visibility = Visibility.Hidden
            LB_ZM7.Visibility = Visibility.Hidden
            LB_ZL7.Visibility = Visibility.Hidden
            ZDYmz7 = TB_ZM7.Text
            ZDY_G()
        Else
            Try
                ' Launch failures for slot 7 are discarded.
                Process.Start(ZDYap7)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 8. It raises ZDY_BO8 and shows TB_ZM8 and TB_ZL8 with their last
    ''' contents.
    ''' </summary>
    Public Sub ZDY_B8()
        LB_ZM8.Visibility = Visibility.Visible
        LB_ZL8.Visibility = Visibility.Visible
        TB_ZM8.Visibility = Visibility.Visible
        TB_ZL8.Visibility = Visibility.Visible
        BT_Z8.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z8.Opacity = 1
        BT_Z8.Content = "√ "
        IM_ZDY8.Source = Nothing
        ZDY_BO8 = True
    End Sub
    ''' <summary>
    ''' Empties slot 8 the same way as the other slots: the path becomes Nothing, the button is
    ''' dimmed, ZDY_G runs, and then the flag is lowered.
    ''' </summary>
    Public Sub ZDY_D8()


        LB_ZM8.Visibility = Visibility.Hidden
        LB_ZL8.Visibility = Visibility.Hidden
        TB_ZM8.Visibility = Visibility.Hidden
        TB_ZL8.Visibility = Visibility.Hidden
        IM_ZDY8.Source = Nothing
        BT_Z8.Content = ""
        BT_Z8.Opacity = 0.2
        ZDYap8 = Nothing
        ZDY_G()
        ZDY_BO8 = False
    End Sub
End Class
