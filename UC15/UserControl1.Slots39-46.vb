' Implements eight launcher slots, numbered 39 to 46, on the same user control. Each slot is a
' button BT_Z, an image IM_ZDY, a name box TB_ZM and a path box TB_ZL with their labels, plus the
' fields ZDY_BO (edit flag), ZDYap (stored path) and ZDYmz (stored name). ZDY_B opens the editor
' and sets the flag. The button's click handler either commits the typed path and name while the
' flag is set, or otherwise starts the stored path. ZDY_D empties the slot. Apart from the shared
' ZDY_G call, each slot touches only its own numbered controls and fields.
Imports System.IO
Imports Microsoft.Win32
Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Partial Public Class UserControl1
    Inherits UserControl

    ''' <summary>
    ''' Empties slot 39: hides the editor boxes and labels, drops the icon and caption, dims the
    ''' button to the 0.2 opacity used for an empty slot, and sets the stored path to Nothing. ZDY_G
    ''' runs while ZDY_BO39 still holds its old value, and the flag is cleared only afterwards.
    ''' ZDYmz39 and the text box contents are left as they were.
    ''' </summary>
    Public Sub ZDY_D39()
        LB_ZM39.Visibility = Visibility.Hidden
        LB_ZL39.Visibility = Visibility.Hidden
        TB_ZM39.Visibility = Visibility.Hidden
        TB_ZL39.Visibility = Visibility.Hidden
        IM_ZDY39.Source = Nothing
        BT_Z39.Content = ""
        BT_Z39.Opacity = 0.2
        ZDYap39 = Nothing
        ZDY_G()
        ZDY_BO39 = False
    End Sub

    ''' <summary>
    ''' Click handler for slot 39 with two modes chosen by ZDY_BO39: while the flag is True it
    ''' commits the path and name typed into the boxes and hides the editor; otherwise it starts the
    ''' stored path.
    ''' </summary>
    Public Sub ZDY_Z39() Handles BT_Z39.Click
        If ZDY_BO39 Then
            ' The path is stored before the empty check, so an empty box replaces any previous
            ' path with an empty string.
            ZDYap39 = TB_ZL39.Text
            ' Only a non-empty path ends the edit; with an empty path the else branch blanks and
            ' dims the button but leaves ZDY_BO39 True, so the next click runs this commit branch
            ' again instead of launching.
            If TB_ZL39.Text <> "" Then
                ' A typed name takes priority over anything derived from the path.
                If TB_ZM39.Text <> "" Then
                    BT_Z39.Content = TB_ZM39.Text
                Else
                    ' Without a name, the caption falls back to the file name part of the path:
                    ' C:\Tools\app.exe gives app.exe, while C:\Tools\ ends in a separator, yields
                    ' an empty file name, and so shows the full text. If GetFileName throws on a
                    ' malformed path, the full text is used as well.
                    Try
                        If Path.GetFileName(TB_ZL39.Text) <> "" Then
                            BT_Z39.Content = Path.GetFileName(TB_ZL39.Text)
                        Else
                            BT_Z39.Content = TB_ZL39.Text
                        End If
                    Catch ex As Exception
                        BT_Z39.Content = TB_ZL39.Text
                    End Try
                End If
                ' Replaces the right alignment that edit mode uses for the check mark, so the
                ' caption is centred.
                BT_Z39.HorizontalContentAlignment = HorizontalAlignment.Center
                ' The result of GetIcon becomes the slot image; any exception from it leaves the
                ' slot without an icon instead of failing the whole click.
                Try
                    IM_ZDY39.Source = GetIcon(ZDYap39)
                Catch ex As Exception
                    IM_ZDY39.Source = Nothing
                End Try
                ' ZDY_G is called here with the new path already stored but before ZDYmz39 is
                ' updated below; the second call at the end of the branch also sees the new name.
                ZDY_G()
                ' Full opacity marks a filled slot, in contrast to 0.2 for an empty one.
                BT_Z39.Opacity = 1
                BT_Z39.HorizontalContentAlignment = HorizontalAlignment.Center
                ' Clearing the flag sends later clicks to the launch branch.
                ZDY_BO39 = False
            Else
                BT_Z39.Content = ""
                BT_Z39.Opacity = 0.2
            End If
            ' Both outcomes hide the editor and show the image element, whether or not it now
            ' holds an icon.
            IM_ZDY39.Visibility = Visibility.Visible
            TB_ZM39.Visibility = Visibility.Hidden
            TB_ZL39.Visibility = Visibility.Hidden
            LB_ZM39.Visibility = Visibility.Hidden
            LB_ZL39.Visibility = Visibility.Hidden
            ' The name is stored exactly as typed, including an empty string, and also when the
            ' path was empty.
            ZDYmz39 = TB_ZM39.Text
            ZDY_G()
        Else
            Try
                ' Launch mode: starts the stored path. A value of Nothing left by ZDY_D, an empty
                ' string left by an empty commit, or a target that cannot be started throws, and
                ' the exception is dropped, so the click does nothing visible.
                System.Diagnostics.Process.Start(ZDYap39)
            Catch ex As Exception
                '捕获异常
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Puts slot 40 into edit mode: shows the name and path boxes with their labels, shows a
    ''' right-aligned check mark on the full-opacity button, drops the icon and sets ZDY_BO40 so
    ''' that the next click commits instead of launching. The boxes are not cleared, so they still
    ''' show what was last typed.
    ''' </summary>
    Public Sub ZDY_B40()
        LB_ZM40.Visibility = Visibility.Visible
        LB_ZL40.Visibility = Visibility.Visible
        TB_ZM40.Visibility = Visibility.Visible
        TB_ZL40.Visibility = Visibility.Visible
        BT_Z40.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z40.Opacity = 1
        BT_Z40.Content = "√ "
        ' The icon stays cleared until the commit calls GetIcon again, so even an unchanged path
        ' has its icon looked up once more.
        IM_ZDY40.Source = Nothing
        ZDY_BO40 = True
    End Sub
    ''' <summary>
    ''' Same clearing steps as slot 39: editor hidden, caption and icon removed, opacity 0.2, path
    ''' set to Nothing, then ZDY_G before the flag is cleared.
    ''' </summary>
    Public Sub ZDY_D40()
        LB_ZM40.Visibility = Visibility.Hidden
        LB_ZL40.Visibility = Visibility.Hidden
        TB_ZM40.Visibility = Visibility.Hidden
        TB_ZL40.Visibility = Visibility.Hidden
        IM_ZDY40.Source = Nothing
        BT_Z40.Content = ""
        BT_Z40.Opacity = 0.2
        ZDYap40 = Nothing
        ZDY_G()
        ZDY_BO40 = False
    End Sub

    ''' <summary>
    ''' Commit-or-launch handler for slot 40; its flow matches slot 39, differing only in the
    ''' controls and fields it uses.
    ''' </summary>
    Public Sub ZDY_Z40() Handles BT_Z40.Click
        If ZDY_BO40 Then
            ZDYap40 = TB_ZL40.Text
            If TB_ZL40.Text <> "" Then
                If TB_ZM40.Text <> "" Then
                    BT_Z40.Content = TB_ZM40.Text
                Else
                    Try
                        ' With the name box empty, a path such as D:\Docs\report.docx produces the
                        ' caption report.docx.
                        If Path.GetFileName(TB_ZL40.Text) <> "" Then
                            BT_Z40.Content = Path.GetFileName(TB_ZL40.Text)
                        Else
                            BT_Z40.Content = TB_ZL40.Text
                        End If
                    Catch ex As Exception
                        BT_Z40.Content = TB_ZL40.Text
                    End Try
                End If
                BT_Z40.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    ' ZDYap40 was just taken from TB_ZL40, so the icon is looked up for the newly
                    ' typed path.
                    IM_ZDY40.Source = GetIcon(ZDYap40)
                Catch ex As Exception
                    IM_ZDY40.Source = Nothing
                End Try
                ZDY_G()
                BT_Z40.Opacity = 1
                BT_Z40.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO40 = False
            Else
                ' An empty path leaves slot 40 blank and dimmed while still in edit mode.
                BT_Z40.Content = ""
                BT_Z40.Opacity = 0.2
            End If
            IM_ZDY40.Visibility = Visibility.Visible
            TB_ZM40.Visibility = Visibility.Hidden
            TB_ZL40.Visibility = Visibility.Hidden
            LB_ZM40.Visibility = Visibility.Hidden
            LB_ZL40.Visibility = Visibility.Hidden
            ZDYmz40 = TB_ZM40.Text
            ZDY_G()
        Else
            Try
                ' Any failure to start the stored path is caught and ignored.
                System.Diagnostics.Process.Start(ZDYap40)
            Catch ex As Exception
                '捕获异常
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 41. While ZDY_BO41 is True, the edit cannot be cancelled by clicking: the
    ''' next click always commits whatever TB_ZL41 holds at that moment.
    ''' </summary>
    Public Sub ZDY_B41()
        LB_ZM41.Visibility = Visibility.Visible
        LB_ZL41.Visibility = Visibility.Visible
        TB_ZM41.Visibility = Visibility.Visible
        TB_ZL41.Visibility = Visibility.Visible
        BT_Z41.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z41.Opacity = 1
        BT_Z41.Content = "√ "
        IM_ZDY41.Source = Nothing
        ZDY_BO41 = True
    End Sub
    ''' <summary>
    ''' Resetting slot 41 leaves TB_ZM41, TB_ZL41 and ZDYmz41 untouched; only the button, the icon
    ''' and ZDYap41 are cleared.
    ''' </summary>
    Public Sub ZDY_D41()
        LB_ZM41.Visibility = Visibility.Hidden
        LB_ZL41.Visibility = Visibility.Hidden
        TB_ZM41.Visibility = Visibility.Hidden
        TB_ZL41.Visibility = Visibility.Hidden
        IM_ZDY41.Source = Nothing
        BT_Z41.Content = ""
        BT_Z41.Opacity = 0.2
        ZDYap41 = Nothing
        ZDY_G()
        ZDY_BO41 = False
    End Sub

    Public Sub ZDY_Z41() Handles BT_Z41.Click
        If ZDY_BO41 Then
            ZDYap41 = TB_ZL41.Text
            ' If the path box is empty here, slot 41 stays in edit mode with a blank, dimmed
            ' button.
            If TB_ZL41.Text <> "" Then
                If TB_ZM41.Text <> "" Then
                    BT_Z41.Content = TB_ZM41.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL41.Text) <> "" Then
                            BT_Z41.Content = Path.GetFileName(TB_ZL41.Text)
                        Else
                            BT_Z41.Content = TB_ZL41.Text
                        End If
                    Catch ex As Exception
                        BT_Z41.Content = TB_ZL41.Text
                    End Try
                End If
                BT_Z41.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    ' A failed icon lookup sets the image to Nothing, the same state ZDY_B41 left
                    ' it in.
                    IM_ZDY41.Source = GetIcon(ZDYap41)
                Catch ex As Exception
                    IM_ZDY41.Source = Nothing
                End Try
                ZDY_G()
                BT_Z41.Opacity = 1
                BT_Z41.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO41 = False
            Else
                BT_Z41.Content = ""
                BT_Z41.Opacity = 0.2
            End If
            IM_ZDY41.Visibility = Visibility.Visible
            TB_ZM41.Visibility = Visibility.Hidden
            TB_ZL41.Visibility = Visibility.Hidden
            LB_ZM41.Visibility = Visibility.Hidden
            LB_ZL41.Visibility = Visibility.Hidden
            ' ZDYmz41 is written after the visibility changes but before the final ZDY_G call.
            ZDYmz41 = TB_ZM41.Text
            ZDY_G()
        Else
            Try
                System.Diagnostics.Process.Start(ZDYap41)
            Catch ex As Exception
                '捕获异常
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Slot 42 edit entry; the check mark caption remains until the click handler replaces it with
    ''' a name, a file name or a blank.
    ''' </summary>
    Public Sub ZDY_B42()
        LB_ZM42.Visibility = Visibility.Visible
        LB_ZL42.Visibility = Visibility.Visible
        TB_ZM42.Visibility = Visibility.Visible
        TB_ZL42.Visibility = Visibility.Visible
        BT_Z42.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z42.Opacity = 1
        BT_Z42.Content = "√ "
        IM_ZDY42.Source = Nothing
        ZDY_BO42 = True
    End Sub

    ''' <summary>
    ''' After this reset, ZDY_BO42 is False, so a click takes the launch branch with a path of
    ''' Nothing and the resulting exception is swallowed.
    ''' </summary>
    Public Sub ZDY_D42()
        LB_ZM42.Visibility = Visibility.Hidden
        LB_ZL42.Visibility = Visibility.Hidden
        TB_ZM42.Visibility = Visibility.Hidden
        TB_ZL42.Visibility = Visibility.Hidden
        IM_ZDY42.Source = Nothing
        BT_Z42.Content = ""
        BT_Z42.Opacity = 0.2
        ZDYap42 = Nothing
        ZDY_G()
        ZDY_BO42 = False
    End Sub

    ''' <summary>
    ''' Handles clicks on slot 42 in the same two modes as the earlier slots.
    ''' </summary>
    Public Sub ZDY_Z42() Handles BT_Z42.Click
        If ZDY_BO42 Then
            ZDYap42 = TB_ZL42.Text
            If TB_ZL42.Text <> "" Then
                If TB_ZM42.Text <> "" Then
                    BT_Z42.Content = TB_ZM42.Text
                Else
                    Try
                        ' A bare file name with no folder, such as notes.txt, passes through
                        ' GetFileName unchanged and becomes the caption.
                        If Path.GetFileName(TB_ZL42.Text) <> "" Then
                            BT_Z42.Content = Path.GetFileName(TB_ZL42.Text)
                        Else
                            BT_Z42.Content = TB_ZL42.Text
                        End If
                    Catch ex As Exception
                        BT_Z42.Content = TB_ZL42.Text
                    End Try
                End If
                BT_Z42.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY42.Source = GetIcon(ZDYap42)
                Catch ex As Exception
                    IM_ZDY42.Source = Nothing
                End Try
                ' First of two ZDY_G calls on a successful commit; the later one runs after
                ' ZDYmz42 is set.
                ZDY_G()
                BT_Z42.Opacity = 1
                BT_Z42.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO42 = False
            Else
                BT_Z42.Content = ""
                BT_Z42.Opacity = 0.2
            End If
            IM_ZDY42.Visibility = Visibility.Visible
            TB_ZM42.Visibility = Visibility.Hidden
            TB_ZL42.Visibility = Visibility.Hidden
            LB_ZM42.Visibility = Visibility.Hidden
            LB_ZL42.Visibility = Visibility.Hidden
            ZDYmz42 = TB_ZM42.Text
            ZDY_G()
        Else
            Try
                ' The stored path, not the current box text, is what gets started.
                System.Diagnostics.Process.Start(ZDYap42)
            Catch ex As Exception
                '捕获异常
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Opens slot 43 for editing with the button at full opacity, even when it was dimmed as empty
    ''' before.
    ''' </summary>
    Public Sub ZDY_B43()
        LB_ZM43.Visibility = Visibility.Visible
        LB_ZL43.Visibility = Visibility.Visible
        TB_ZM43.Visibility = Visibility.Visible
        TB_ZL43.Visibility = Visibility.Visible
        BT_Z43.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z43.Opacity = 1
        BT_Z43.Content = "√ "
        IM_ZDY43.Source = Nothing
        ZDY_BO43 = True
    End Sub
    ''' <summary>
    ''' Clears slot 43; the stored path becomes Nothing rather than an empty string, unlike an empty
    ''' commit.
    ''' </summary>
    Public Sub ZDY_D43()
        LB_ZM43.Visibility = Visibility.Hidden
        LB_ZL43.Visibility = Visibility.Hidden
        TB_ZM43.Visibility = Visibility.Hidden
        TB_ZL43.Visibility = Visibility.Hidden
        IM_ZDY43.Source = Nothing
        BT_Z43.Content = ""
        BT_Z43.Opacity = 0.2
        ZDYap43 = Nothing
        ZDY_G()
        ZDY_BO43 = False
    End Sub

    ''' <summary>
    ''' Commit-or-launch handler for slot 43.
    ''' </summary>
    Public Sub ZDY_Z43() Handles BT_Z43.Click
        If ZDY_BO43 Then
            ZDYap43 = TB_ZL43.Text
            If TB_ZL43.Text <> "" Then
                If TB_ZM43.Text <> "" Then
                    BT_Z43.Content = TB_ZM43.Text
                Else
                    Try
                        ' Example: a path C:\Games\ with no name shows the full text C:\Games\,
                        ' because its file name part is empty.
                        If Path.GetFileName(TB_ZL43.Text) <> "" Then
                            BT_Z43.Content = Path.GetFileName(TB_ZL43.Text)
                        Else
                            BT_Z43.Content = TB_ZL43.Text
                        End If
                    Catch ex As Exception
                        BT_Z43.Content = TB_ZL43.Text
                    End Try
                End If
                BT_Z43.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY43.Source = GetIcon(ZDYap43)
                Catch ex As Exception
                    IM_ZDY43.Source = Nothing
                End Try
                ZDY_G()
                BT_Z43.Opacity = 1
                BT_Z43.HorizontalContentAlignment = HorizontalAlignment.Center
                ' The flag is cleared only on this successful path.
                ZDY_BO43 = False
            Else
                BT_Z43.Content = ""
                BT_Z43.Opacity = 0.2
            End If
            IM_ZDY43.Visibility = Visibility.Visible
            TB_ZM43.Visibility = Visibility.Hidden
            TB_ZL43.Visibility = Visibility.Hidden
            LB_ZM43.Visibility = Visibility.Hidden
            LB_ZL43.Visibility = Visibility.Hidden
            ZDYmz43 = TB_ZM43.Text
            ZDY_G()
        Else
            Try
                ' Launch errors for slot 43 are swallowed.
                System.Diagnostics.Process.Start(ZDYap43)
            Catch ex As Exception
                '捕获异常
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Edit entry for slot 44; ZDY_G is not called here, so only the commit and the reset call it.
    ''' </summary>
    Public Sub ZDY_B44()
        LB_ZM44.Visibility = Visibility.Visible
        LB_ZL44.Visibility = Visibility.Visible
        TB_ZM44.Visibility = Visibility.Visible
        TB_ZL44.Visibility = Visibility.Visible
        BT_Z44.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z44.Opacity = 1
        BT_Z44.Content = "√ "
        IM_ZDY44.Source = Nothing
        ZDY_BO44 = True
    End Sub
    ''' <summary>
    ''' Empties slot 44 and calls ZDY_G while ZDYap44 is already Nothing.
    ''' </summary>
    Public Sub ZDY_D44()
        LB_ZM44.Visibility = Visibility.Hidden
        LB_ZL44.Visibility = Visibility.Hidden
        TB_ZM44.Visibility = Visibility.Hidden
        TB_ZL44.Visibility = Visibility.Hidden
        IM_ZDY44.Source = Nothing
        BT_Z44.Content = ""
        BT_Z44.Opacity = 0.2
        ZDYap44 = Nothing
        ZDY_G()
        ZDY_BO44 = False
    End Sub

    ''' <summary>
    ''' Slot 44 click handler: commit while editing, launch otherwise.
    ''' </summary>
    Public Sub ZDY_Z44() Handles BT_Z44.Click
        If ZDY_BO44 Then
            ZDYap44 = TB_ZL44.Text
            ' An empty TB_ZL44 means no launch target, so the button is blanked and the flag stays
            ' set.
            If TB_ZL44.Text <> "" Then
                If TB_ZM44.Text <> "" Then
                    BT_Z44.Content = TB_ZM44.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL44.Text) <> "" Then
                            BT_Z44.Content = Path.GetFileName(TB_ZL44.Text)
                        Else
                            BT_Z44.Content = TB_ZL44.Text
                        End If
                    Catch ex As Exception
                        BT_Z44.Content = TB_ZL44.Text
                    End Try
                End If
                BT_Z44.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    ' The icon depends only on the path, never on the typed name.
                    IM_ZDY44.Source = GetIcon(ZDYap44)
                Catch ex As Exception
                    IM_ZDY44.Source = Nothing
                End Try
                ZDY_G()
                BT_Z44.Opacity = 1
                BT_Z44.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO44 = False
            Else
                BT_Z44.Content = ""
                BT_Z44.Opacity = 0.2
            End If
            IM_ZDY44.Visibility = Visibility.Visible
            TB_ZM44.Visibility = Visibility.Hidden
            TB_ZL44.Visibility = Visibility.Hidden
            LB_ZM44.Visibility = Visibility.Hidden
            LB_ZL44.Visibility = Visibility.Hidden
            ' Even an empty name overwrites ZDYmz44.
            ZDYmz44 = TB_ZM44.Text
            ZDY_G()
        Else
            Try
                System.Diagnostics.Process.Start(ZDYap44)
            Catch ex As Exception
                '捕获异常
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Slot 45 enters edit mode: editor visible, check mark shown, icon cleared, flag set.
    ''' </summary>
    Public Sub ZDY_B45()
        LB_ZM45.Visibility = Visibility.Visible
        LB_ZL45.Visibility = Visibility.Visible
        TB_ZM45.Visibility = Visibility.Visible
        TB_ZL45.Visibility = Visibility.Visible
        BT_Z45.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z45.Opacity = 1
        BT_Z45.Content = "√ "
        IM_ZDY45.Source = Nothing
        ZDY_BO45 = True
    End Sub

    ''' <summary>
    ''' Resets slot 45 to the empty, dimmed state with no stored path.
    ''' </summary>
    Public Sub ZDY_D45()
        LB_ZM45.Visibility = Visibility.Hidden
        LB_ZL45.Visibility = Visibility.Hidden
        TB_ZM45.Visibility = Visibility.Hidden
        TB_ZL45.Visibility = Visibility.Hidden
        IM_ZDY45.Source = Nothing
        BT_Z45.Content = ""
        BT_Z45.Opacity = 0.2
        ZDYap45 = Nothing
        ZDY_G()
        ZDY_BO45 = False
    End Sub

    ''' <summary>
    ''' Handles slot 45 clicks; ZDY_BO45 decides between committing and launching.
    ''' </summary>
    Public Sub ZDY_Z45() Handles BT_Z45.Click
        If ZDY_BO45 Then
            ZDYap45 = TB_ZL45.Text
            If TB_ZL45.Text <> "" Then
                If TB_ZM45.Text <> "" Then
                    BT_Z45.Content = TB_ZM45.Text
                Else
                    Try
                        ' GetFileName is called twice on the same text: once to test for emptiness
                        ' and once to get the caption.
                        If Path.GetFileName(TB_ZL45.Text) <> "" Then
                            BT_Z45.Content = Path.GetFileName(TB_ZL45.Text)
                        Else
                            BT_Z45.Content = TB_ZL45.Text
                        End If
                    Catch ex As Exception
                        BT_Z45.Content = TB_ZL45.Text
                    End Try
                End If
                BT_Z45.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY45.Source = GetIcon(ZDYap45)
                Catch ex As Exception
                    IM_ZDY45.Source = Nothing
                End Try
                ' ZDY_G sees the new ZDYap45 here, while ZDYmz45 still holds the previous name.
                ZDY_G()
                BT_Z45.Opacity = 1
                BT_Z45.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO45 = False
            Else
                BT_Z45.Content = ""
                BT_Z45.Opacity = 0.2
            End If
            IM_ZDY45.Visibility = Visibility.Visible
            TB_ZM45.Visibility = Visibility.Hidden
            TB_ZL45.Visibility = Visibility.Hidden
            LB_ZM45.Visibility = Visibility.Hidden
            LB_ZL45.Visibility = Visibility.Hidden
            ZDYmz45 = TB_ZM45.Text
            ZDY_G()
        Else
            Try
                ' Starts ZDYap45 and ignores any exception, including the one thrown for a value
                ' of Nothing.
                System.Diagnostics.Process.Start(ZDYap45)
            Catch ex As Exception
                '捕获异常
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit entry for slot 46; the boxes keep their previous text, ready to be changed.
    ''' </summary>
    Public Sub ZDY_B46()
        LB_ZM46.Visibility = Visibility.Visible
        LB_ZL46.Visibility = Visibility.Visible
        TB_ZM46.Visibility = Visibility.Visible
        TB_ZL46.Visibility = Visibility.Visible
        BT_Z46.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z46.Opacity = 1
        BT_Z46.Content = "√ "
        IM_ZDY46.Source = Nothing
        ZDY_BO46 = True
    End Sub

    ''' <summary>
    ''' Empties slot 46; its name box text and ZDYmz46 survive the reset.
    ''' </summary>
    Public Sub ZDY_D46()
        LB_ZM46.Visibility = Visibility.Hidden
        LB_ZL46.Visibility = Visibility.Hidden
        TB_ZM46.Visibility = Visibility.Hidden
        TB_ZL46.Visibility = Visibility.Hidden
        IM_ZDY46.Source = Nothing
        BT_Z46.Content = ""
        BT_Z46.Opacity = 0.2
        ZDYap46 = Nothing
        ZDY_G()
        ZDY_BO46 = False
    End Sub

    ''' <summary>
    ''' Click handler for slot 46, following the same commit-or-launch flow as the other slots in
    ''' this class.
    ''' </summary>
    Public Sub ZDY_Z46() Handles BT_Z46.Click
        If ZDY_BO46 Then
            ZDYap46 = TB_ZL46.Text
            If TB_ZL46.Text <> "" Then
                If TB_ZM46.Text <> "" Then
                    BT_Z46.Content = TB_ZM46.Text
                Else
                    Try
                        ' Without a typed name, the caption for slot 46 comes from the file name
                        ' part of the path, or from the full text when that part is empty or
                        ' cannot be read.
                        If Path.GetFileName(TB_ZL46.Text) <> "" Then
                            BT_Z46.Content = Path.GetFileName(TB_ZL46.Text)
                        Else
                            BT_Z46.Content = TB_ZL46.Text
                        End If
                    Catch ex As Exception
                        BT_Z46.Content = TB_ZL46.Text
                    End Try
                End If
                BT_Z46.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY46.Source = GetIcon(ZDYap46)
                Catch ex As Exception
                    IM_ZDY46.Source = Nothing
                End Try
                ' The icon has already been set or cleared, so ZDY_G runs with both the new path
                ' and the new image in place.
                ZDY_G()
                BT_Z46.Opacity = 1
                BT_Z46.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO46 = False
            Else
                ' Empty path: slot 46 shows the empty look but remains in edit mode.
                BT_Z46.Content = ""
                BT_Z46.Opacity = 0.2
            End If
            IM_ZDY46.Visibility = Visibility.Visible
            TB_ZM46.Visibility = Visibility.Hidden
            TB_ZL46.Visibility = Visibility.Hidden
            LB_ZM46.Visibility = Visibility.Hidden
            LB_ZL46.Visibility = Visibility.Hidden
            ZDYmz46 = TB_ZM46.Text
            ZDY_G()
        Else
            Try
                ' A missing or invalid path makes the click do nothing visible.
                System.Diagnostics.Process.Start(ZDYap46)
            Catch ex As Exception
                '捕获异常
            End Try
        End If
    End Sub

End Class
