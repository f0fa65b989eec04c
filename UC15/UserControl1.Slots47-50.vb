' Four identical slots (47 to 50) each let the user bind a button to a path and an optional
' caption, then launch that path on later clicks. A fourth helper, ZDY_LZ, cuts a stored string at
' a marker. Each slot keeps its own state: the edit flag ZDY_BO, the path ZDYap and the caption
' ZDYmz. ZDY_B puts a slot into edit mode, so that the next click on its button commits the edit
' boxes. Clicks made outside edit mode pass ZDYap to Process.Start. ZDY_D clears the slot.
Imports System.Drawing
Imports System.IO
Imports System.Windows
Imports System.Windows.Threading

Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Enters edit mode for slot 47. It shows the caption (ZM) and path (ZL) boxes and marks the
    ''' button with a right-aligned check mark at full opacity. Setting ZDY_BO47 makes the next
    ''' BT_Z47 click commit instead of launch.
    ''' </summary>
    Sub ZDY_B47()
        LB_ZM47.Visibility = Visibility.Visible
        LB_ZL47.Visibility = Visibility.Visible
        TB_ZM47.Visibility = Visibility.Visible
        TB_ZL47.Visibility = Visibility.Visible
        BT_Z47.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z47.Opacity = 1
        BT_Z47.Content = "√ "
        IM_ZDY47.Source = Nothing
        ZDY_BO47 = True
    End Sub
    ''' <summary>
    ''' Empties slot 47 and dims its button to 0.2. ZDYap47 becomes Nothing, so a later click only
    ''' reaches the swallowed Process.Start failure. ZDY_G is called while ZDY_BO47 still holds its
    ''' old value.
    ''' </summary>
    Sub ZDY_D47()
        LB_ZM47.Visibility = Visibility.Hidden
        LB_ZL47.Visibility = Visibility.Hidden
        TB_ZM47.Visibility = Visibility.Hidden
        TB_ZL47.Visibility = Visibility.Hidden
        IM_ZDY47.Source = Nothing
        BT_Z47.Content = ""
        BT_Z47.Opacity = 0.2
        ZDYap47 = Nothing
        ZDY_G()
        ZDY_BO47 = False
    End Sub
    ''' <summary>
    ''' The click commits the edit boxes when ZDY_BO47 is True, and launches the stored path when it
    ''' is False.
    ''' </summary>
    Sub ZDY_Z47() Handles BT_Z47.Click
        If ZDY_BO47 = True Then
            ' The path is stored before the emptiness test, so an empty path box leaves ZDYap47 as
            ' "" rather than Nothing.
            ZDYap47 = TB_ZL47.Text
            If TB_ZL47.Text <> "" Then
                ' The caption is chosen in this order: the caption box text, else the file name
                ' from the path, else the whole path text.
                If TB_ZM47.Text <> "" Then
                    BT_Z47.Content = TB_ZM47.Text
                Else
                    Try
                        ' GetFileName returns "" for a path that ends in a separator, so
                        ' "C:\Tools\" shows as "C:\Tools\". The Catch falls back to the raw text
                        ' for paths that GetFileName rejects.
                        If Path.GetFileName(TB_ZL47.Text) <> "" Then
                            BT_Z47.Content = Path.GetFileName(TB_ZL47.Text)
                        Else
                            BT_Z47.Content = TB_ZL47.Text
                        End If
                    Catch ex As Exception
                        BT_Z47.Content = TB_ZL47.Text
                    End Try
                End If
                BT_Z47.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' If GetIcon fails, the slot is left without an icon and the rest of the commit
                ' still runs.
                Try
                    IM_ZDY47.Source = GetIcon(ZDYap47)
                Catch ex As Exception
                    IM_ZDY47.Source = Nothing
                End Try
                ZDY_G()
                BT_Z47.Opacity = 1
                BT_Z47.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' The edit flag is cleared only in this branch, where a path was entered.
                ZDY_BO47 = False
            Else
                ' With an empty path the button is blanked and dimmed, but ZDY_BO47 stays True, so
                ' the next click commits again instead of launching.
                BT_Z47.Content = ""
                BT_Z47.Opacity = 0.2
            End If
            ' These steps run in both branches: the boxes are hidden and the caption is stored,
            ' even as "" when its box was empty.
            IM_ZDY47.Visibility = Visibility.Visible
            TB_ZM47.Visibility = Visibility.Hidden
            TB_ZL47.Visibility = Visibility.Hidden
            LB_ZM47.Visibility = Visibility.Hidden
            LB_ZL47.Visibility = Visibility.Hidden
            ZDYmz47 = TB_ZM47.Text
            ' In the non-empty branch ZDY_G runs twice. The first call comes before ZDYmz47 is
            ' updated, and this one comes after.
            ZDY_G()
        Else
            Try
                ' Any start failure, including one for an empty or Nothing path, is ignored
                ' without feedback.
                Process.Start(ZDYap47)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as ZDY_B47, but for slot 48's controls and the ZDY_BO48 flag.
    ''' </summary>
    Sub ZDY_B48()
        LB_ZM48.Visibility = Visibility.Visible
        LB_ZL48.Visibility = Visibility.Visible
        TB_ZM48.Visibility = Visibility.Visible
        TB_ZL48.Visibility = Visibility.Visible
        BT_Z48.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z48.Opacity = 1
        BT_Z48.Content = "√ "
        IM_ZDY48.Source = Nothing
        ZDY_BO48 = True
    End Sub
    ''' <summary>
    ''' Clears slot 48. Afterwards ZDYap48 is Nothing and the button is dimmed until ZDY_B48
    ''' re-enters edit mode.
    ''' </summary>
    Sub ZDY_D48()
        LB_ZM48.Visibility = Visibility.Hidden
        LB_ZL48.Visibility = Visibility.Hidden
        TB_ZM48.Visibility = Visibility.Hidden
        TB_ZL48.Visibility = Visibility.Hidden
        IM_ZDY48.Source = Nothing
        BT_Z48.Content = ""
        BT_Z48.Opacity = 0.2
        ZDYap48 = Nothing
        ZDY_G()
        ZDY_BO48 = False
    End Sub
    ''' <summary>
    ''' Slot 48 click, following the same commit-or-launch rule as slot 47.
    ''' </summary>
    Sub ZDY_Z48() Handles BT_Z48.Click
        If ZDY_BO48 = True Then
            ZDYap48 = TB_ZL48.Text
            ' An empty path box leaves ZDY_BO48 True, so the slot stays in edit mode.
            If TB_ZL48.Text <> "" Then
                If TB_ZM48.Text <> "" Then
                    BT_Z48.Content = TB_ZM48.Text
                Else
                    Try
                        ' A trailing separator or a rejected path makes the caption the full path
                        ' text.
                        If Path.GetFileName(TB_ZL48.Text) <> "" Then
                            BT_Z48.Content = Path.GetFileName(TB_ZL48.Text)
                        Else
                            BT_Z48.Content = TB_ZL48.Text
                        End If
                    Catch ex As Exception
                        BT_Z48.Content = TB_ZL48.Text
                    End Try
                End If
                BT_Z48.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY48.Source = GetIcon(ZDYap48)
                Catch ex As Exception
                    IM_ZDY48.Source = Nothing
                End Try
                ZDY_G()
                BT_Z48.Opacity = 1
                BT_Z48.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO48 = False
            Else
                BT_Z48.Content = ""
                BT_Z48.Opacity = 0.2
            End If
            IM_ZDY48.Visibility = Visibility.Visible
            TB_ZM48.Visibility = Visibility.Hidden
            TB_ZL48.Visibility = Visibility.Hidden
            LB_ZM48.Visibility = Visibility.Hidden
            LB_ZL48.Visibility = Visibility.Hidden
            ' The caption is stored after the boxes are hidden, and is stored whatever the branch.
            ZDYmz48 = TB_ZM48.Text
            ZDY_G()
        Else
            Try
                ' Launch errors for slot 48 are swallowed.
                Process.Start(ZDYap48)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 49. It sets ZDY_BO49 and shows the two edit boxes.
    ''' </summary>
    Sub ZDY_B49()
        LB_ZM49.Visibility = Visibility.Visible
        LB_ZL49.Visibility = Visibility.Visible
        TB_ZM49.Visibility = Visibility.Visible
        TB_ZL49.Visibility = Visibility.Visible
        BT_Z49.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z49.Opacity = 1
        BT_Z49.Content = "√ "
        IM_ZDY49.Source = Nothing
        ZDY_BO49 = True
    End Sub
    ''' <summary>
    ''' Clears slot 49. ZDY_G is called before ZDY_BO49 is set False.
    ''' </summary>
    Sub ZDY_D49()
        LB_ZM49.Visibility = Visibility.Hidden
        LB_ZL49.Visibility = Visibility.Hidden
        TB_ZM49.Visibility = Visibility.Hidden
        TB_ZL49.Visibility = Visibility.Hidden
        IM_ZDY49.Source = Nothing
        BT_Z49.Content = ""
        BT_Z49.Opacity = 0.2
        ZDYap49 = Nothing
        ZDY_G()
        ZDY_BO49 = False
    End Sub
    ''' <summary>
    ''' Slot 49 click. It commits when ZDY_BO49 is True, and otherwise launches ZDYap49.
    ''' </summary>
    Sub ZDY_Z49() Handles BT_Z49.Click
        If ZDY_BO49 = True Then
            ZDYap49 = TB_ZL49.Text
            ' With an empty path, ZDYap49 keeps "" and the slot stays in edit mode.
            If TB_ZL49.Text <> "" Then
                If TB_ZM49.Text <> "" Then
                    BT_Z49.Content = TB_ZM49.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL49.Text) <> "" Then
                            BT_Z49.Content = Path.GetFileName(TB_ZL49.Text)
                        Else
                            BT_Z49.Content = TB_ZL49.Text
                        End If
                    Catch ex As Exception
                        BT_Z49.Content = TB_ZL49.Text
                    End Try
                End If
                BT_Z49.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY49.Source = GetIcon(ZDYap49)
                Catch ex As Exception
                    IM_ZDY49.Source = Nothing
                End Try
                ZDY_G()
                BT_Z49.Opacity = 1
                BT_Z49.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' The flag is reset only after a non-empty path was committed.
                ZDY_BO49 = False
            Else
                BT_Z49.Content = ""
                BT_Z49.Opacity = 0.2
            End If
            IM_ZDY49.Visibility = Visibility.Visible
            TB_ZM49.Visibility = Visibility.Hidden
            TB_ZL49.Visibility = Visibility.Hidden
            LB_ZM49.Visibility = Visibility.Hidden
            LB_ZL49.Visibility = Visibility.Hidden
            ZDYmz49 = TB_ZM49.Text
            ZDY_G()
        Else
            Try
                ' Failures to launch slot 49 are ignored.
                Process.Start(ZDYap49)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 50, which shows its boxes and sets ZDY_BO50.
    ''' </summary>
    Sub ZDY_B50()
        LB_ZM50.Visibility = Visibility.Visible
        LB_ZL50.Visibility = Visibility.Visible
        TB_ZM50.Visibility = Visibility.Visible
        TB_ZL50.Visibility = Visibility.Visible
        BT_Z50.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z50.Opacity = 1
        BT_Z50.Content = "√ "
        IM_ZDY50.Source = Nothing
        ZDY_BO50 = True
    End Sub
    ''' <summary>
    ''' Clears slot 50 and sets ZDYap50 to Nothing.
    ''' </summary>
    Sub ZDY_D50()
        LB_ZM50.Visibility = Visibility.Hidden
        LB_ZL50.Visibility = Visibility.Hidden
        TB_ZM50.Visibility = Visibility.Hidden
        TB_ZL50.Visibility = Visibility.Hidden
        IM_ZDY50.Source = Nothing
        BT_Z50.Content = ""
        BT_Z50.Opacity = 0.2
        ZDYap50 = Nothing
        ZDY_G()
        ZDY_BO50 = False
    End Sub
    ''' <summary>
    ''' Slot 50 click, which either commits or launches.
    ''' </summary>
    Sub ZDY_Z50() Handles BT_Z50.Click
        If ZDY_BO50 = True Then
            ZDYap50 = TB_ZL50.Text
            If TB_ZL50.Text <> "" Then
                If TB_ZM50.Text <> "" Then
                    BT_Z50.Content = TB_ZM50.Text
                Else
                    Try
                        ' The file-name caption fallback works as in the earlier slots.
                        If Path.GetFileName(TB_ZL50.Text) <> "" Then
                            BT_Z50.Content = Path.GetFileName(TB_ZL50.Text)
                        Else
                            BT_Z50.Content = TB_ZL50.Text
                        End If
                    Catch ex As Exception
                        BT_Z50.Content = TB_ZL50.Text
                    End Try
                End If
                BT_Z50.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY50.Source = GetIcon(ZDYap50)
                Catch ex As Exception
                    IM_ZDY50.Source = Nothing
                End Try
                ZDY_G()
                BT_Z50.Opacity = 1
                BT_Z50.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' ZDY_BO50 becomes False only on this branch.
                ZDY_BO50 = False
            Else
                BT_Z50.Content = ""
                BT_Z50.Opacity = 0.2
            End If
            IM_ZDY50.Visibility = Visibility.Visible
            TB_ZM50.Visibility = Visibility.Hidden
            TB_ZL50.Visibility = Visibility.Hidden
            LB_ZM50.Visibility = Visibility.Hidden
            LB_ZL50.Visibility = Visibility.Hidden
            ZDYmz50 = TB_ZM50.Text
            ZDY_G()
        Else
            Try
                ' Failures to launch slot 50 are swallowed.
                Process.Start(ZDYap50)
            Catch ex As Exception
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Looks in ZDY_ZDYap for a backslash followed by the three-character literal. Each check joins
    ''' four one-character Mid reads, and Mid past the end returns "", so positions near the end can
    ''' never match.
    ''' </summary>
    Sub ZDY_LZ()
        ' Reset first, so that when there is no match ZDY_ZDYZ1 ends up "" and ZDY_ZDYap is left
        ' unchanged.
        ZDY_ZDYZ1 = ""
        ' The loop bound is evaluated once. After a match clears ZDY_ZDYap, every later Mid
        ' returns "", so only the first occurrence is taken.
        For ik As Integer = 1 To Len(ZDY_ZDYap)
            If (Mid(ZDY_ZDYap, ik, 1) + Mid(ZDY_ZDYap, ik + 1, 1) + Mid(ZDY_ZDYap, ik + 2, 1) + Mid(ZDY_ZDYap, ik + 3, 1)) = "\自定义" Then
                ' A Mid length of Len takes everything from ik to the end. For example, a
                ' 9-character value made of 3 characters, the marker and 2 more matches at ik=4,
                ' and ZDY_ZDYZ1 receives the last 6 characters.
                ZDY_ZDYZ1 = Mid(ZDY_ZDYap, ik, Len(ZDY_ZDYap))
                ' Clearing the source is what stops any later position from matching.
                ZDY_ZDYap = ""
            End If
        Next
    End Sub

End Class
