' Slots 8 to 15 each have three methods, and slot 16 has only the first. A ZDY_B method opens edit
' mode: it shows the caption box TB_ZM and the target box TB_ZL with their labels, puts a check
' mark on the button and sets the slot's ZDY_BO flag. While that flag is True, a button click
' stores the target in ZDYap and the caption in ZDYmz, picks the button text and icon, and hides
' the editors again. While the flag is False, a click hands ZDYap to Process.Start. A ZDY_D method
' empties the slot. ZDY_G is called after each of these stored fields changes.
Imports System.Diagnostics
Imports System.IO
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Effects
Imports System.Windows.Threading


Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Click handler with two modes, chosen by ZDY_BO8. While the flag is True the click saves what
    ''' was typed into the edit boxes. Otherwise it launches the target saved in ZDYap8.
    ''' </summary>
    Sub ZDY_Z8() Handles BT_Z8.Click '自定义
        If ZDY_BO8 = True Then
            ' The target is stored before the emptiness check, so an empty box replaces any
            ' earlier target with an empty string.
            ZDYap8 = TB_ZL8.Text
            ' Only a non-empty target turns the slot into a ready launcher. With an empty one the
            ' Else branch dims the button and ZDY_BO8 stays True, so the next click runs this save
            ' branch again instead of launching.
            If TB_ZL8.Text <> "" Then
                ' A typed caption always takes priority over anything derived from the path.
                If TB_ZM8.Text <> "" Then
                    BT_Z8.Content = TB_ZM8.Text
                Else
                    ' With no caption, the file-name part of the path is shown. For example,
                    ' C:\Tools\app.exe gives app.exe, while C:\Tools\ ends in a separator and
                    ' gives an empty name, so the full text is shown instead.
                    Try
                        If Path.GetFileName(TB_ZL8.Text) <> "" Then
                            BT_Z8.Content = Path.GetFileName(TB_ZL8.Text)
                        Else
                            BT_Z8.Content = TB_ZL8.Text
                        End If
                    Catch ex As Exception
                        ' If Path.GetFileName throws on text it cannot treat as a path, the raw
                        ' target text becomes the caption.
                        BT_Z8.Content = TB_ZL8.Text
                    End Try
                End If
                BT_Z8.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' The icon is looked up from the saved target, and any exception leaves the
                    ' image empty rather than stopping the save.
                    IM_ZDY8.Source = GetIcon(ZDYap8)
                Catch ex As Exception
                    IM_ZDY8.Source = Nothing
                End Try
                ' This first ZDY_G call runs before ZDYmz8 is assigned below, so only the later
                ' call sees the new caption.
                ZDY_G()
                BT_Z8.Opacity = 8
                BT_Z8.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' Clearing the flag here switches the next click to the launch branch.
                ZDY_BO8 = False
            Else
                ' An empty target blanks the caption and dims the button to 0.2, the same look the
                ' ZDY_D methods give an unused slot.
                BT_Z8.Content = ""
                BT_Z8.Opacity = 0.2
            End If
            ' Whichever branch ran, the labels and text boxes are collapsed again and the icon
            ' image is made visible.
            IM_ZDY8.Visibility = Visibility.Visible
            TB_ZM8.Visibility = Visibility.Collapsed
            TB_ZL8.Visibility = Visibility.Collapsed
            LB_ZM8.Visibility = Visibility.Collapsed
            LB_ZL8.Visibility = Visibility.Collapsed
            ' The caption text is stored even when the target was empty.
            ZDYmz8 = TB_ZM8.Text

            ZDY_G()
        Else
            Try
                ' The stored string goes straight to Process.Start. A Nothing or empty target, or
                ' one that cannot be started, throws, and the empty Catch makes the click do
                ' nothing.
                System.Diagnostics.Process.Start(ZDYap8)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Enters edit mode for slot 9: it reveals both edit boxes and their labels, makes the button a
    ''' right-aligned check mark at full opacity and clears its icon. Setting ZDY_BO9 makes the next
    ''' click on BT_Z9 save the edits instead of launching.
    ''' </summary>
    Sub ZDY_B9() '自定义
        LB_ZM9.Visibility = Visibility.Visible
        LB_ZL9.Visibility = Visibility.Visible
        TB_ZM9.Visibility = Visibility.Visible
        TB_ZL9.Visibility = Visibility.Visible
        BT_Z9.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z9.Opacity = 1
        ' The check mark stays on the button until ZDY_Z9 replaces it with the final caption, or
        ' with an empty string if no target was entered.
        BT_Z9.Content = "√ "
        IM_ZDY9.Source = Nothing
        ZDY_BO9 = True
    End Sub
    ''' <summary>
    ''' Resets slot 9 to unused. It hides the editors, blanks and dims the button, and forgets the
    ''' target. ZDY_BO9 ends False, so a later click takes the launch branch with a Nothing target,
    ''' which throws inside the caught Process.Start and does nothing.
    ''' </summary>
    Sub ZDY_D9() '自定义
        LB_ZM9.Visibility = Visibility.Collapsed
        LB_ZL9.Visibility = Visibility.Collapsed
        TB_ZM9.Visibility = Visibility.Collapsed
        TB_ZL9.Visibility = Visibility.Collapsed
        IM_ZDY9.Source = Nothing
        BT_Z9.Content = ""
        BT_Z9.Opacity = 0.2
        ' ZDYap9 is cleared before ZDY_G runs, so that call already sees the slot as empty.
        ZDYap9 = Nothing
        ZDY_G()
        ' The text boxes keep their old contents, so reopening edit mode with ZDY_B9 shows the
        ' previous caption and target.
        ZDY_BO9 = False
    End Sub
    ''' <summary>
    ''' Same two-mode logic as ZDY_Z8, applied to slot 9's controls and to ZDYap9, ZDYmz9 and
    ''' ZDY_BO9.
    ''' </summary>
    Sub ZDY_Z9() Handles BT_Z9.Click '自定义  单击
        If ZDY_BO9 = True Then
            ZDYap9 = TB_ZL9.Text
            If TB_ZL9.Text <> "" Then
                If TB_ZM9.Text <> "" Then
                    BT_Z9.Content = TB_ZM9.Text
                Else
                    Try
                        ' Path.GetFileName returns the text after the last directory or volume
                        ' separator. A bare name such as notepad has no separator and comes back
                        ' unchanged.
                        If Path.GetFileName(TB_ZL9.Text) <> "" Then
                            BT_Z9.Content = Path.GetFileName(TB_ZL9.Text)
                        Else
                            BT_Z9.Content = TB_ZL9.Text
                        End If
                    Catch ex As Exception
                        BT_Z9.Content = TB_ZL9.Text
                    End Try
                End If
                BT_Z9.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' GetIcon receives the same string that a later click will pass to
                    ' Process.Start.
                    IM_ZDY9.Source = GetIcon(ZDYap9)
                Catch ex As Exception
                    IM_ZDY9.Source = Nothing
                End Try
                ZDY_G()
                BT_Z9.Opacity = 9
                BT_Z9.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' Edit mode ends only after a non-empty target has been saved.
                ZDY_BO9 = False
            Else
                BT_Z9.Content = ""
                BT_Z9.Opacity = 0.2
            End If
            IM_ZDY9.Visibility = Visibility.Visible
            TB_ZM9.Visibility = Visibility.Collapsed
            TB_ZL9.Visibility = Visibility.Collapsed
            LB_ZM9.Visibility = Visibility.Collapsed
            LB_ZL9.Visibility = Visibility.Collapsed
            ZDYmz9 = TB_ZM9.Text

            ' ZDY_G runs again after ZDYmz9 is set, whether or not a target was saved.
            ZDY_G()
        Else
            Try
                ' Launch exceptions are swallowed, so a bad target shows no message.
                System.Diagnostics.Process.Start(ZDYap9)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 10, with the same steps as ZDY_B9 on this slot's controls.
    ''' </summary>
    Sub ZDY_B10() '自定义
        LB_ZM10.Visibility = Visibility.Visible
        LB_ZL10.Visibility = Visibility.Visible
        TB_ZM10.Visibility = Visibility.Visible
        TB_ZL10.Visibility = Visibility.Visible
        ' The right alignment is temporary, because ZDY_Z10 sets it back to Center once a
        ' non-empty target is saved.
        BT_Z10.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z10.Opacity = 1
        BT_Z10.Content = "√ "
        IM_ZDY10.Source = Nothing
        ZDY_BO10 = True
    End Sub
    ''' <summary>
    ''' Clears slot 10. ZDYap10 is emptied before ZDY_G is called, and the edit-mode flag is reset
    ''' afterwards.
    ''' </summary>
    Sub ZDY_D10() '自定义
        LB_ZM10.Visibility = Visibility.Collapsed
        LB_ZL10.Visibility = Visibility.Collapsed
        TB_ZM10.Visibility = Visibility.Collapsed
        TB_ZL10.Visibility = Visibility.Collapsed
        IM_ZDY10.Source = Nothing
        BT_Z10.Content = ""
        BT_Z10.Opacity = 0.2
        ZDYap10 = Nothing
        ZDY_G()
        ZDY_BO10 = False
    End Sub
    ''' <summary>
    ''' Click handler for slot 10, following the same save-or-launch flow as ZDY_Z8.
    ''' </summary>
    Sub ZDY_Z10() Handles BT_Z10.Click '自定义  单击
        If ZDY_BO10 = True Then
            ZDYap10 = TB_ZL10.Text
            ' The test is only against the empty string, so a target made of spaces counts as
            ' present and is saved as it is.
            If TB_ZL10.Text <> "" Then
                ' Likewise, a caption of spaces counts as given and wins over the file name.
                If TB_ZM10.Text <> "" Then
                    BT_Z10.Content = TB_ZM10.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL10.Text) <> "" Then
                            BT_Z10.Content = Path.GetFileName(TB_ZL10.Text)
                        Else
                            BT_Z10.Content = TB_ZL10.Text
                        End If
                    Catch ex As Exception
                        BT_Z10.Content = TB_ZL10.Text
                    End Try
                End If
                BT_Z10.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' Failing to get an icon never blocks the save.
                    IM_ZDY10.Source = GetIcon(ZDYap10)
                Catch ex As Exception
                    IM_ZDY10.Source = Nothing
                End Try
                ZDY_G()
                BT_Z10.Opacity = 10
                BT_Z10.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO10 = False
            Else
                BT_Z10.Content = ""
                BT_Z10.Opacity = 0.2
            End If
            IM_ZDY10.Visibility = Visibility.Visible
            TB_ZM10.Visibility = Visibility.Collapsed
            TB_ZL10.Visibility = Visibility.Collapsed
            LB_ZM10.Visibility = Visibility.Collapsed
            LB_ZL10.Visibility = Visibility.Collapsed
            ZDYmz10 = TB_ZM10.Text

            ZDY_G()
        Else
            Try
                ' ZDYap10 is read as it is at click time, so a target cleared by ZDY_D10 launches
                ' nothing.
                System.Diagnostics.Process.Start(ZDYap10)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Opens the edit boxes for slot 11 and sets ZDY_BO11, so the next BT_Z11 click saves.
    ''' </summary>
    Sub ZDY_B11() '自定义
        LB_ZM11.Visibility = Visibility.Visible
        LB_ZL11.Visibility = Visibility.Visible
        TB_ZM11.Visibility = Visibility.Visible
        TB_ZL11.Visibility = Visibility.Visible
        BT_Z11.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z11.Opacity = 1
        BT_Z11.Content = "√ "
        IM_ZDY11.Source = Nothing
        ZDY_BO11 = True
    End Sub
    ''' <summary>
    ''' Empties slot 11. After this the stored target is Nothing and clicks fall through to a launch
    ''' that fails silently.
    ''' </summary>
    Sub ZDY_D11() '自定义
        LB_ZM11.Visibility = Visibility.Collapsed
        LB_ZL11.Visibility = Visibility.Collapsed
        TB_ZM11.Visibility = Visibility.Collapsed
        TB_ZL11.Visibility = Visibility.Collapsed
        IM_ZDY11.Source = Nothing
        BT_Z11.Content = ""
        BT_Z11.Opacity = 0.2
        ZDYap11 = Nothing
        ZDY_G()
        ZDY_BO11 = False
    End Sub
    ''' <summary>
    ''' Click handler for slot 11. While in edit mode it saves the target and caption, otherwise it
    ''' launches ZDYap11.
    ''' </summary>
    Sub ZDY_Z11() Handles BT_Z11.Click '自定义  单击
        If ZDY_BO11 = True Then
            ZDYap11 = TB_ZL11.Text
            If TB_ZL11.Text <> "" Then
                If TB_ZM11.Text <> "" Then
                    BT_Z11.Content = TB_ZM11.Text
                Else
                    Try
                        ' Forward slashes are also separators here, so C:/a/b.txt yields b.txt as
                        ' the caption.
                        If Path.GetFileName(TB_ZL11.Text) <> "" Then
                            BT_Z11.Content = Path.GetFileName(TB_ZL11.Text)
                        Else
                            BT_Z11.Content = TB_ZL11.Text
                        End If
                    Catch ex As Exception
                        BT_Z11.Content = TB_ZL11.Text
                    End Try
                End If
                BT_Z11.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY11.Source = GetIcon(ZDYap11)
                Catch ex As Exception
                    IM_ZDY11.Source = Nothing
                End Try
                ZDY_G()
                ' The button leaves edit mode here with the caption and icon already set above.
                BT_Z11.Opacity = 11
                BT_Z11.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO11 = False
            Else
                BT_Z11.Content = ""
                BT_Z11.Opacity = 0.2
            End If
            IM_ZDY11.Visibility = Visibility.Visible
            TB_ZM11.Visibility = Visibility.Collapsed
            TB_ZL11.Visibility = Visibility.Collapsed
            LB_ZM11.Visibility = Visibility.Collapsed
            LB_ZL11.Visibility = Visibility.Collapsed
            ZDYmz11 = TB_ZM11.Text

            ZDY_G()
        Else
            Try
                ' Errors from the launch are caught and ignored.
                System.Diagnostics.Process.Start(ZDYap11)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 12: it shows the editors and arms ZDY_BO12 for the next click.
    ''' </summary>
    Sub ZDY_B12() '自定义
        LB_ZM12.Visibility = Visibility.Visible
        LB_ZL12.Visibility = Visibility.Visible
        TB_ZM12.Visibility = Visibility.Visible
        TB_ZL12.Visibility = Visibility.Visible
        BT_Z12.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z12.Opacity = 1
        BT_Z12.Content = "√ "
        IM_ZDY12.Source = Nothing
        ZDY_BO12 = True
    End Sub
    ''' <summary>
    ''' Clears slot 12, forgetting ZDYap12 before ZDY_G is called, then disarms the flag.
    ''' </summary>
    Sub ZDY_D12() '自定义
        LB_ZM12.Visibility = Visibility.Collapsed
        LB_ZL12.Visibility = Visibility.Collapsed
        TB_ZM12.Visibility = Visibility.Collapsed
        TB_ZL12.Visibility = Visibility.Collapsed
        IM_ZDY12.Source = Nothing
        BT_Z12.Content = ""
        BT_Z12.Opacity = 0.2
        ZDYap12 = Nothing
        ZDY_G()
        ZDY_BO12 = False
    End Sub
    ''' <summary>
    ''' Click handler for slot 12, with the same save-or-launch choice as the other slots.
    ''' </summary>
    Sub ZDY_Z12() Handles BT_Z12.Click '自定义  单击
        If ZDY_BO12 = True Then
            ZDYap12 = TB_ZL12.Text
            If TB_ZL12.Text <> "" Then
                If TB_ZM12.Text <> "" Then
                    ' A non-empty caption is used verbatim and no path parsing is attempted.
                    BT_Z12.Content = TB_ZM12.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL12.Text) <> "" Then
                            BT_Z12.Content = Path.GetFileName(TB_ZL12.Text)
                        Else
                            BT_Z12.Content = TB_ZL12.Text
                        End If
                    Catch ex As Exception
                        BT_Z12.Content = TB_ZL12.Text
                    End Try
                End If
                BT_Z12.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' When GetIcon throws, the slot keeps working with no image.
                    IM_ZDY12.Source = GetIcon(ZDYap12)
                Catch ex As Exception
                    IM_ZDY12.Source = Nothing
                End Try
                ZDY_G()
                BT_Z12.Opacity = 12
                BT_Z12.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO12 = False
            Else
                BT_Z12.Content = ""
                BT_Z12.Opacity = 0.2
            End If
            IM_ZDY12.Visibility = Visibility.Visible
            TB_ZM12.Visibility = Visibility.Collapsed
            TB_ZL12.Visibility = Visibility.Collapsed
            LB_ZM12.Visibility = Visibility.Collapsed
            LB_ZL12.Visibility = Visibility.Collapsed
            ZDYmz12 = TB_ZM12.Text

            ZDY_G()
        Else
            Try
                ' Launches whatever ZDYap12 held when it was last saved.
                System.Diagnostics.Process.Start(ZDYap12)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 13.
    ''' </summary>
    Sub ZDY_B13() '自定义
        LB_ZM13.Visibility = Visibility.Visible
        LB_ZL13.Visibility = Visibility.Visible
        TB_ZM13.Visibility = Visibility.Visible
        TB_ZL13.Visibility = Visibility.Visible
        BT_Z13.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z13.Opacity = 1
        BT_Z13.Content = "√ "
        IM_ZDY13.Source = Nothing
        ZDY_BO13 = True
    End Sub
    ''' <summary>
    ''' Clear method for slot 13. The button ends dimmed and the flag False.
    ''' </summary>
    Sub ZDY_D13() '自定义
        LB_ZM13.Visibility = Visibility.Collapsed
        LB_ZL13.Visibility = Visibility.Collapsed
        TB_ZM13.Visibility = Visibility.Collapsed
        TB_ZL13.Visibility = Visibility.Collapsed
        IM_ZDY13.Source = Nothing
        BT_Z13.Content = ""
        BT_Z13.Opacity = 0.2
        ZDYap13 = Nothing
        ZDY_G()
        ZDY_BO13 = False
    End Sub
    ''' <summary>
    ''' Click handler for slot 13, with the same steps as ZDY_Z8.
    ''' </summary>
    Sub ZDY_Z13() Handles BT_Z13.Click '自定义  单击
        If ZDY_BO13 = True Then
            ZDYap13 = TB_ZL13.Text
            If TB_ZL13.Text <> "" Then
                If TB_ZM13.Text <> "" Then
                    BT_Z13.Content = TB_ZM13.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL13.Text) <> "" Then
                            BT_Z13.Content = Path.GetFileName(TB_ZL13.Text)
                        Else
                            BT_Z13.Content = TB_ZL13.Text
                        End If
                    Catch ex As Exception
                        BT_Z13.Content = TB_ZL13.Text
                    End Try
                End If
                BT_Z13.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY13.Source = GetIcon(ZDYap13)
                Catch ex As Exception
                    IM_ZDY13.Source = Nothing
                End Try
                ZDY_G()
                BT_Z13.Opacity = 13
                BT_Z13.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO13 = False
            Else
                BT_Z13.Content = ""
                BT_Z13.Opacity = 0.2
            End If
            IM_ZDY13.Visibility = Visibility.Visible
            TB_ZM13.Visibility = Visibility.Collapsed
            TB_ZL13.Visibility = Visibility.Collapsed
            LB_ZM13.Visibility = Visibility.Collapsed
            LB_ZL13.Visibility = Visibility.Collapsed
            ' The caption is stored just before the final ZDY_G call, so that call sees both new
            ' fields.
            ZDYmz13 = TB_ZM13.Text
            ZDY_G()
        Else
            Try
                ' Failures to start the target are swallowed.
                System.Diagnostics.Process.Start(ZDYap13)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 14.
    ''' </summary>
    Sub ZDY_B14() '自定义
        LB_ZM14.Visibility = Visibility.Visible
        LB_ZL14.Visibility = Visibility.Visible
        TB_ZM14.Visibility = Visibility.Visible
        TB_ZL14.Visibility = Visibility.Visible
        BT_Z14.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z14.Opacity = 1
        BT_Z14.Content = "√ "
        IM_ZDY14.Source = Nothing
        ZDY_BO14 = True
    End Sub
    ''' <summary>
    ''' Clear method for slot 14. The text box contents survive for the next edit.
    ''' </summary>
    Sub ZDY_D14() '自定义
        LB_ZM14.Visibility = Visibility.Collapsed
        LB_ZL14.Visibility = Visibility.Collapsed
        TB_ZM14.Visibility = Visibility.Collapsed
        TB_ZL14.Visibility = Visibility.Collapsed
        IM_ZDY14.Source = Nothing
        BT_Z14.Content = ""
        BT_Z14.Opacity = 0.2
        ZDYap14 = Nothing
        ZDY_G()
        ZDY_BO14 = False
    End Sub
    ''' <summary>
    ''' Click handler for slot 14, with the same steps as ZDY_Z8.
    ''' </summary>
    Sub ZDY_Z14() Handles BT_Z14.Click '自定义  单击
        If ZDY_BO14 = True Then
            ZDYap14 = TB_ZL14.Text
            If TB_ZL14.Text <> "" Then
                If TB_ZM14.Text <> "" Then
                    BT_Z14.Content = TB_ZM14.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL14.Text) <> "" Then
                            BT_Z14.Content = Path.GetFileName(TB_ZL14.Text)
                        Else
                            BT_Z14.Content = TB_ZL14.Text
                        End If
                    Catch ex As Exception
                        BT_Z14.Content = TB_ZL14.Text
                    End Try
                End If
                BT_Z14.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY14.Source = GetIcon(ZDYap14)
                Catch ex As Exception
                    IM_ZDY14.Source = Nothing
                End Try
                ZDY_G()
                BT_Z14.Opacity = 1
                BT_Z14.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO14 = False
            Else
                BT_Z14.Content = ""
                BT_Z14.Opacity = 0.2
            End If
            IM_ZDY14.Visibility = Visibility.Visible
            TB_ZM14.Visibility = Visibility.Collapsed
            TB_ZL14.Visibility = Visibility.Collapsed
            LB_ZM14.Visibility = Visibility.Collapsed
            LB_ZL14.Visibility = Visibility.Collapsed
            ZDYmz14 = TB_ZM14.Text
            ZDY_G()
        Else
            Try
                ' Launches the saved slot 14 target, ignoring any exception.
                System.Diagnostics.Process.Start(ZDYap14)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 15.
    ''' </summary>
    Sub ZDY_B15() '自定义
        LB_ZM15.Visibility = Visibility.Visible
        LB_ZL15.Visibility = Visibility.Visible
        TB_ZM15.Visibility = Visibility.Visible
        TB_ZL15.Visibility = Visibility.Visible
        BT_Z15.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z15.Opacity = 1
        BT_Z15.Content = "√ "
        IM_ZDY15.Source = Nothing
        ZDY_BO15 = True
    End Sub
    ''' <summary>
    ''' Clear method for slot 15. ZDYap15 becomes Nothing before ZDY_G runs.
    ''' </summary>
    Sub ZDY_D15() '自定义
        LB_ZM15.Visibility = Visibility.Collapsed
        LB_ZL15.Visibility = Visibility.Collapsed
        TB_ZM15.Visibility = Visibility.Collapsed
        TB_ZL15.Visibility = Visibility.Collapsed
        IM_ZDY15.Source = Nothing
        BT_Z15.Content = ""
        BT_Z15.Opacity = 0.2
        ZDYap15 = Nothing
        ZDY_G()
        ZDY_BO15 = False
    End Sub
    ''' <summary>
    ''' Click handler for slot 15, with the same steps as ZDY_Z8.
    ''' </summary>
    Sub ZDY_Z15() Handles BT_Z15.Click '自定义  单击
        If ZDY_BO15 = True Then
            ZDYap15 = TB_ZL15.Text
            If TB_ZL15.Text <> "" Then
                If TB_ZM15.Text <> "" Then
                    BT_Z15.Content = TB_ZM15.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL15.Text) <> "" Then
                            BT_Z15.Content = Path.GetFileName(TB_ZL15.Text)
                        Else
                            BT_Z15.Content = TB_ZL15.Text
                        End If
                    Catch ex As Exception
                        BT_Z15.Content = TB_ZL15.Text
                    End Try
                End If
                BT_Z15.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY15.Source = GetIcon(ZDYap15)
                Catch ex As Exception
                    IM_ZDY15.Source = Nothing
                End Try
                ZDY_G()
                BT_Z15.Opacity = 1
                BT_Z15.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO15 = False
            Else
                BT_Z15.Content = ""
                BT_Z15.Opacity = 0.2
            End If
            IM_ZDY15.Visibility = Visibility.Visible
            TB_ZM15.Visibility = Visibility.Collapsed
            TB_ZL15.Visibility = Visibility.Collapsed
            LB_ZM15.Visibility = Visibility.Collapsed
            LB_ZL15.Visibility = Visibility.Collapsed
            ZDYmz15 = TB_ZM15.Text
            ZDY_G()
        Else
            Try
                ' Launches the saved slot 15 target, ignoring any exception.
                System.Diagnostics.Process.Start(ZDYap15)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit-mode entry for slot 16. It shows both edit boxes and their labels, shows a
    ''' right-aligned check mark and sets ZDY_BO16.
    ''' </summary>
    Sub ZDY_B16() '自定义
        LB_ZM16.Visibility = Visibility.Visible
        LB_ZL16.Visibility = Visibility.Visible
        TB_ZM16.Visibility = Visibility.Visible
        TB_ZL16.Visibility = Visibility.Visible
        BT_Z16.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z16.Opacity = 1
        BT_Z16.Content = "√ "
        IM_ZDY16.Source = Nothing
        ZDY_BO16 = True
    End Sub
End Class
