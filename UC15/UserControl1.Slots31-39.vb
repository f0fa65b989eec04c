' Manages a row of launcher slots numbered 31 to 39. Each slot pairs a button BT_Z with an icon
' IM_ZDY, a name box TB_ZM, a path box TB_ZL and their labels, and keeps the fields ZDYap (stored
' path), ZDYmz (stored name) and ZDY_BO (edit flag). A ZDY_B method puts a slot into edit mode by
' showing its boxes and turning the button into a check mark, and a ZDY_D method empties the slot
' and clears the flag. Clicking the button runs the ZDY_Z handler, which commits the typed values
' while the flag is set and otherwise hands the stored path to Process.Start. ZDY_G is called
' after commits and clears, and the slots repeat the same code with only the number changed.
Imports System.IO
Imports System.Windows
Imports System.Windows.Controls

Partial Public Class UserControl1
    Inherits UserControl

    ''' <summary>
    ''' Click handler with two modes chosen by ZDY_BO31: when True it commits the text boxes into
    ''' the slot, and when False it launches whatever path ZDYap31 holds.
    ''' </summary>
    Public Sub ZDY_Z31() Handles BT_Z31.Click
        If ZDY_BO31 = True Then
            ' The path is copied before the empty check, so confirming with an empty TB_ZL31
            ' overwrites ZDYap31 with an empty string.
            ZDYap31 = TB_ZL31.Text
            If TB_ZL31.Text <> "" Then
                ' Caption precedence is a non-empty name first, then the file name taken from the
                ' path, then the path text itself.
                If TB_ZM31.Text <> "" Then
                    BT_Z31.Content = TB_ZM31.Text
                Else
                    Try
                        ' For "C:\Tools\app.exe" GetFileName gives "app.exe". For a path ending in
                        ' a separator, such as "D:\Games\", it gives an empty string, so the whole
                        ' text is shown instead.
                        If Path.GetFileName(TB_ZL31.Text) <> "" Then
                            BT_Z31.Content = Path.GetFileName(TB_ZL31.Text)
                        Else
                            BT_Z31.Content = TB_ZL31.Text
                        End If
                    Catch ex As Exception
                        ' If GetFileName throws on the typed text, the raw text becomes the
                        ' caption, so the commit still completes.
                        BT_Z31.Content = TB_ZL31.Text
                    End Try
                End If
                BT_Z31.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' A failed icon lookup only blanks the image, and the rest of the commit carries
                ' on.
                Try
                    IM_ZDY31.Source = GetIcon(ZDYap31)
                Catch ex As Exception
                    IM_ZDY31.Source = Nothing
                End Try
                ' This call runs before ZDYmz31 is updated, while the call at the end of the
                ' branch runs after it.
                ZDY_G()
                BT_Z31.Opacity = 1
                BT_Z31.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' The flag is cleared only when a path was entered, and that is what switches
                ' later clicks to launch mode.
                ZDY_BO31 = False
            Else
                ' With an empty path the slot is dimmed to 0.2 opacity and ZDY_BO31 stays True, so
                ' the next click runs the commit branch again instead of launching.
                BT_Z31.Content = ""
                BT_Z31.Opacity = 0.2
            End If
            ' The editors are hidden on both outcomes, and the image is made visible even when its
            ' Source is Nothing.
            IM_ZDY31.Visibility = Visibility.Visible
            TB_ZM31.Visibility = Visibility.Hidden
            TB_ZL31.Visibility = Visibility.Hidden
            LB_ZM31.Visibility = Visibility.Hidden
            LB_ZL31.Visibility = Visibility.Hidden
            ' The name is stored even when the path was empty.
            ZDYmz31 = TB_ZM31.Text
            ZDY_G()
        Else
            Try
                ' Any exception from Process.Start is swallowed, so an empty or Nothing path, or a
                ' target that cannot be started, leaves the click with no visible effect.
                Process.Start(ZDYap31)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Puts slot 32 into edit mode: it shows both boxes and their labels, turns the button into a
    ''' right-aligned check mark at full opacity, blanks the icon, and sets ZDY_BO32 so the next
    ''' click commits. The boxes' text is not reset here.
    ''' </summary>
    Public Sub ZDY_B32()
        LB_ZM32.Visibility = Visibility.Visible
        LB_ZL32.Visibility = Visibility.Visible
        TB_ZM32.Visibility = Visibility.Visible
        TB_ZL32.Visibility = Visibility.Visible
        BT_Z32.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z32.Opacity = 1
        BT_Z32.Content = "√ "
        IM_ZDY32.Source = Nothing
        ZDY_BO32 = True
    End Sub
    ''' <summary>
    ''' Empties slot 32 by hiding the editors, blanking the icon and caption, dimming the button to
    ''' 0.2 and setting ZDYap32 to Nothing. ZDY_G runs after the path is cleared but before ZDY_BO32
    ''' becomes False. A later click then takes the launch branch, where Process.Start(Nothing)
    ''' throws inside the Try and is ignored.
    ''' </summary>
    Public Sub ZDY_D32()
        LB_ZM32.Visibility = Visibility.Hidden
        LB_ZL32.Visibility = Visibility.Hidden
        TB_ZM32.Visibility = Visibility.Hidden
        TB_ZL32.Visibility = Visibility.Hidden
        IM_ZDY32.Source = Nothing
        BT_Z32.Content = ""
        BT_Z32.Opacity = 0.2
        ZDYap32 = Nothing
        ZDY_G()
        ZDY_BO32 = False
    End Sub
    ''' <summary>
    ''' Same two-mode handler as slot 31, working on the slot 32 controls and fields.
    ''' </summary>
    Public Sub ZDY_Z32() Handles BT_Z32.Click
        If ZDY_BO32 = True Then
            ZDYap32 = TB_ZL32.Text
            If TB_ZL32.Text <> "" Then
                If TB_ZM32.Text <> "" Then
                    ' A name "Editor" with the path "C:\Apps\edit.exe" gives the caption "Editor";
                    ' an empty name would give "edit.exe".
                    BT_Z32.Content = TB_ZM32.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL32.Text) <> "" Then
                            BT_Z32.Content = Path.GetFileName(TB_ZL32.Text)
                        Else
                            BT_Z32.Content = TB_ZL32.Text
                        End If
                    Catch ex As Exception
                        BT_Z32.Content = TB_ZL32.Text
                    End Try
                End If
                BT_Z32.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' GetIcon receives ZDYap32, which at this point equals TB_ZL32.Text.
                    IM_ZDY32.Source = GetIcon(ZDYap32)
                Catch ex As Exception
                    IM_ZDY32.Source = Nothing
                End Try
                ZDY_G()
                BT_Z32.Opacity = 1
                BT_Z32.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' Clearing the flag here is what makes later clicks launch ZDYap32.
                ZDY_BO32 = False
            Else
                ' With an empty path the caption is removed, the slot is dimmed, and ZDY_BO32 is
                ' left True.
                BT_Z32.Content = ""
                BT_Z32.Opacity = 0.2
            End If
            IM_ZDY32.Visibility = Visibility.Visible
            TB_ZM32.Visibility = Visibility.Hidden
            TB_ZL32.Visibility = Visibility.Hidden
            LB_ZM32.Visibility = Visibility.Hidden
            LB_ZL32.Visibility = Visibility.Hidden
            ' ZDYmz32 takes the name text whether or not a path was given.
            ZDYmz32 = TB_ZM32.Text
            ZDY_G()
        Else
            Try
                ' In launch mode, errors from Process.Start are ignored.
                Process.Start(ZDYap32)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 33, in the same steps as ZDY_B32: a check mark aligned right, the icon
    ''' blanked, and ZDY_BO33 set True so the next BT_Z33 click commits.
    ''' </summary>
    Public Sub ZDY_B33()
        LB_ZM33.Visibility = Visibility.Visible
        LB_ZL33.Visibility = Visibility.Visible
        TB_ZM33.Visibility = Visibility.Visible
        TB_ZL33.Visibility = Visibility.Visible
        BT_Z33.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z33.Opacity = 1
        BT_Z33.Content = "√ "
        IM_ZDY33.Source = Nothing
        ZDY_BO33 = True
    End Sub
    ''' <summary>
    ''' Clears slot 33. ZDYap33 becomes Nothing before ZDY_G is called, and ZDY_BO33 is set False
    ''' last.
    ''' </summary>
    Public Sub ZDY_D33()
        LB_ZM33.Visibility = Visibility.Hidden
        LB_ZL33.Visibility = Visibility.Hidden
        TB_ZM33.Visibility = Visibility.Hidden
        TB_ZL33.Visibility = Visibility.Hidden
        IM_ZDY33.Source = Nothing
        BT_Z33.Content = ""
        BT_Z33.Opacity = 0.2
        ZDYap33 = Nothing
        ZDY_G()
        ZDY_BO33 = False
    End Sub
    ''' <summary>
    ''' Slot 33 click handler, where the flag ZDY_BO33 selects commit or launch.
    ''' </summary>
    Public Sub ZDY_Z33() Handles BT_Z33.Click
        If ZDY_BO33 = True Then
            ZDYap33 = TB_ZL33.Text
            If TB_ZL33.Text <> "" Then
                If TB_ZM33.Text <> "" Then
                    BT_Z33.Content = TB_ZM33.Text
                Else
                    Try
                        ' A bare name like "notes.txt" has no directory, so GetFileName returns it
                        ' unchanged and it becomes the caption.
                        If Path.GetFileName(TB_ZL33.Text) <> "" Then
                            BT_Z33.Content = Path.GetFileName(TB_ZL33.Text)
                        Else
                            BT_Z33.Content = TB_ZL33.Text
                        End If
                    Catch ex As Exception
                        BT_Z33.Content = TB_ZL33.Text
                    End Try
                End If
                ' The alignment goes back to centre from the right alignment that ZDY_B33 set.
                BT_Z33.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY33.Source = GetIcon(ZDYap33)
                Catch ex As Exception
                    IM_ZDY33.Source = Nothing
                End Try
                ZDY_G()
                BT_Z33.Opacity = 1
                BT_Z33.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO33 = False
            Else
                ' With no path typed, the slot is left dimmed and still flagged for editing.
                BT_Z33.Content = ""
                BT_Z33.Opacity = 0.2
            End If
            IM_ZDY33.Visibility = Visibility.Visible
            TB_ZM33.Visibility = Visibility.Hidden
            TB_ZL33.Visibility = Visibility.Hidden
            LB_ZM33.Visibility = Visibility.Hidden
            LB_ZL33.Visibility = Visibility.Hidden
            ZDYmz33 = TB_ZM33.Text
            ZDY_G()
        Else
            Try
                ' Launches the stored path, with any failure discarded by the empty Catch.
                Process.Start(ZDYap33)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 34: the labels and boxes are shown and ZDY_BO34 is set, so the following
    ''' click commits.
    ''' </summary>
    Public Sub ZDY_B34()
        LB_ZM34.Visibility = Visibility.Visible
        LB_ZL34.Visibility = Visibility.Visible
        TB_ZM34.Visibility = Visibility.Visible
        TB_ZL34.Visibility = Visibility.Visible
        BT_Z34.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z34.Opacity = 1
        BT_Z34.Content = "√ "
        IM_ZDY34.Source = Nothing
        ZDY_BO34 = True
    End Sub
    ''' <summary>
    ''' Empties slot 34 and sets ZDYap34 to Nothing, so launch clicks on it do nothing until a new
    ''' path is committed.
    ''' </summary>
    Public Sub ZDY_D34()
        LB_ZM34.Visibility = Visibility.Hidden
        LB_ZL34.Visibility = Visibility.Hidden
        TB_ZM34.Visibility = Visibility.Hidden
        TB_ZL34.Visibility = Visibility.Hidden
        IM_ZDY34.Source = Nothing
        BT_Z34.Content = ""
        BT_Z34.Opacity = 0.2
        ZDYap34 = Nothing
        ZDY_G()
        ZDY_BO34 = False
    End Sub
    ''' <summary>
    ''' Slot 34 click handler, following the same commit-or-launch rule as the other slots.
    ''' </summary>
    Public Sub ZDY_Z34() Handles BT_Z34.Click
        If ZDY_BO34 = True Then
            ZDYap34 = TB_ZL34.Text
            If TB_ZL34.Text <> "" Then
                If TB_ZM34.Text <> "" Then
                    BT_Z34.Content = TB_ZM34.Text
                Else
                    Try
                        ' For "\\server\share\tool.exe" the caption becomes "tool.exe", the part
                        ' after the last separator.
                        If Path.GetFileName(TB_ZL34.Text) <> "" Then
                            BT_Z34.Content = Path.GetFileName(TB_ZL34.Text)
                        Else
                            BT_Z34.Content = TB_ZL34.Text
                        End If
                    Catch ex As Exception
                        BT_Z34.Content = TB_ZL34.Text
                    End Try
                End If
                BT_Z34.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    ' The icon is looked up from the committed path, and on failure it is left
                    ' blank.
                    IM_ZDY34.Source = GetIcon(ZDYap34)
                Catch ex As Exception
                    IM_ZDY34.Source = Nothing
                End Try
                ZDY_G()
                BT_Z34.Opacity = 1
                BT_Z34.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO34 = False
            Else
                ' An empty path dims the button but does not clear ZDY_BO34.
                BT_Z34.Content = ""
                BT_Z34.Opacity = 0.2
            End If
            IM_ZDY34.Visibility = Visibility.Visible
            TB_ZM34.Visibility = Visibility.Hidden
            TB_ZL34.Visibility = Visibility.Hidden
            LB_ZM34.Visibility = Visibility.Hidden
            LB_ZL34.Visibility = Visibility.Hidden
            ZDYmz34 = TB_ZM34.Text
            ZDY_G()
        Else
            Try
                ' A click outside edit mode passes ZDYap34 to Process.Start.
                Process.Start(ZDYap34)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 35, setting ZDY_BO35 so BT_Z35 confirms instead of launching.
    ''' </summary>
    Public Sub ZDY_B35()
        LB_ZM35.Visibility = Visibility.Visible
        LB_ZL35.Visibility = Visibility.Visible
        TB_ZM35.Visibility = Visibility.Visible
        TB_ZL35.Visibility = Visibility.Visible
        BT_Z35.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z35.Opacity = 1
        BT_Z35.Content = "√ "
        IM_ZDY35.Source = Nothing
        ZDY_BO35 = True
    End Sub
    ''' <summary>
    ''' Clears slot 35 and resets ZDY_BO35 after ZDY_G has run.
    ''' </summary>
    Public Sub ZDY_D35()
        LB_ZM35.Visibility = Visibility.Hidden
        LB_ZL35.Visibility = Visibility.Hidden
        TB_ZM35.Visibility = Visibility.Hidden
        TB_ZL35.Visibility = Visibility.Hidden
        IM_ZDY35.Source = Nothing
        BT_Z35.Content = ""
        BT_Z35.Opacity = 0.2
        ZDYap35 = Nothing
        ZDY_G()
        ZDY_BO35 = False
    End Sub
    ''' <summary>
    ''' Slot 35 click handler, which commits the boxes when ZDY_BO35 is True and launches ZDYap35
    ''' otherwise.
    ''' </summary>
    Public Sub ZDY_Z35() Handles BT_Z35.Click
        If ZDY_BO35 = True Then
            ZDYap35 = TB_ZL35.Text
            If TB_ZL35.Text <> "" Then
                If TB_ZM35.Text <> "" Then
                    BT_Z35.Content = TB_ZM35.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL35.Text) <> "" Then
                            BT_Z35.Content = Path.GetFileName(TB_ZL35.Text)
                        Else
                            BT_Z35.Content = TB_ZL35.Text
                        End If
                    Catch ex As Exception
                        BT_Z35.Content = TB_ZL35.Text
                    End Try
                End If
                BT_Z35.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY35.Source = GetIcon(ZDYap35)
                Catch ex As Exception
                    IM_ZDY35.Source = Nothing
                End Try
                ZDY_G()
                BT_Z35.Opacity = 1
                BT_Z35.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' After this, BT_Z35 acts as a launcher for ZDYap35.
                ZDY_BO35 = False
            Else
                BT_Z35.Content = ""
                BT_Z35.Opacity = 0.2
            End If
            IM_ZDY35.Visibility = Visibility.Visible
            TB_ZM35.Visibility = Visibility.Hidden
            TB_ZL35.Visibility = Visibility.Hidden
            LB_ZM35.Visibility = Visibility.Hidden
            LB_ZL35.Visibility = Visibility.Hidden
            ZDYmz35 = TB_ZM35.Text
            ZDY_G()
        Else
            Try
                ' Errors are swallowed, so a missing target gives no message.
                Process.Start(ZDYap35)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 36: it shows the editors, blanks the icon and sets ZDY_BO36.
    ''' </summary>
    Public Sub ZDY_B36()
        LB_ZM36.Visibility = Visibility.Visible
        LB_ZL36.Visibility = Visibility.Visible
        TB_ZM36.Visibility = Visibility.Visible
        TB_ZL36.Visibility = Visibility.Visible
        BT_Z36.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z36.Opacity = 1
        BT_Z36.Content = "√ "
        IM_ZDY36.Source = Nothing
        ZDY_BO36 = True
    End Sub
    ''' <summary>
    ''' Clears slot 36, setting ZDYap36 to Nothing and ZDY_BO36 to False.
    ''' </summary>
    Public Sub ZDY_D36()
        LB_ZM36.Visibility = Visibility.Hidden
        LB_ZL36.Visibility = Visibility.Hidden
        TB_ZM36.Visibility = Visibility.Hidden
        TB_ZL36.Visibility = Visibility.Hidden
        IM_ZDY36.Source = Nothing
        BT_Z36.Content = ""
        BT_Z36.Opacity = 0.2
        ZDYap36 = Nothing
        ZDY_G()
        ZDY_BO36 = False
    End Sub
    ''' <summary>
    ''' Slot 36 click handler, which branches on ZDY_BO36.
    ''' </summary>
    Public Sub ZDY_Z36() Handles BT_Z36.Click
        If ZDY_BO36 = True Then
            ZDYap36 = TB_ZL36.Text
            If TB_ZL36.Text <> "" Then
                If TB_ZM36.Text <> "" Then
                    BT_Z36.Content = TB_ZM36.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL36.Text) <> "" Then
                            BT_Z36.Content = Path.GetFileName(TB_ZL36.Text)
                        Else
                            BT_Z36.Content = TB_ZL36.Text
                        End If
                    Catch ex As Exception
                        BT_Z36.Content = TB_ZL36.Text
                    End Try
                End If
                BT_Z36.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY36.Source = GetIcon(ZDYap36)
                Catch ex As Exception
                    IM_ZDY36.Source = Nothing
                End Try
                ZDY_G()
                BT_Z36.Opacity = 1
                BT_Z36.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ' The flag is cleared only on a non-empty path.
                ZDY_BO36 = False
            Else
                BT_Z36.Content = ""
                BT_Z36.Opacity = 0.2
            End If
            IM_ZDY36.Visibility = Visibility.Visible
            TB_ZM36.Visibility = Visibility.Hidden
            TB_ZL36.Visibility = Visibility.Hidden
            LB_ZM36.Visibility = Visibility.Hidden
            LB_ZL36.Visibility = Visibility.Hidden
            ZDYmz36 = TB_ZM36.Text
            ZDY_G()
        Else
            Try
                Process.Start(ZDYap36)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 37, with the button shown as a right-aligned check mark.
    ''' </summary>
    Public Sub ZDY_B37()
        LB_ZM37.Visibility = Visibility.Visible
        LB_ZL37.Visibility = Visibility.Visible
        TB_ZM37.Visibility = Visibility.Visible
        TB_ZL37.Visibility = Visibility.Visible
        BT_Z37.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z37.Opacity = 1
        BT_Z37.Content = "√ "
        IM_ZDY37.Source = Nothing
        ZDY_BO37 = True
    End Sub
    ''' <summary>
    ''' Clears slot 37 in the same order as the other ZDY_D methods.
    ''' </summary>
    Public Sub ZDY_D37()
        LB_ZM37.Visibility = Visibility.Hidden
        LB_ZL37.Visibility = Visibility.Hidden
        TB_ZM37.Visibility = Visibility.Hidden
        TB_ZL37.Visibility = Visibility.Hidden
        IM_ZDY37.Source = Nothing
        BT_Z37.Content = ""
        BT_Z37.Opacity = 0.2
        ZDYap37 = Nothing
        ZDY_G()
        ZDY_BO37 = False
    End Sub
    ''' <summary>
    ''' Slot 37 click handler, which commits or launches depending on ZDY_BO37.
    ''' </summary>
    Public Sub ZDY_Z37() Handles BT_Z37.Click
        If ZDY_BO37 = True Then
            ZDYap37 = TB_ZL37.Text
            If TB_ZL37.Text <> "" Then
                If TB_ZM37.Text <> "" Then
                    BT_Z37.Content = TB_ZM37.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL37.Text) <> "" Then
                            BT_Z37.Content = Path.GetFileName(TB_ZL37.Text)
                        Else
                            BT_Z37.Content = TB_ZL37.Text
                        End If
                    Catch ex As Exception
                        BT_Z37.Content = TB_ZL37.Text
                    End Try
                End If
                BT_Z37.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY37.Source = GetIcon(ZDYap37)
                Catch ex As Exception
                    IM_ZDY37.Source = Nothing
                End Try
                ZDY_G()
                BT_Z37.Opacity = 1
                BT_Z37.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO37 = False
            Else
                BT_Z37.Content = ""
                BT_Z37.Opacity = 0.2
            End If
            IM_ZDY37.Visibility = Visibility.Visible
            TB_ZM37.Visibility = Visibility.Hidden
            TB_ZL37.Visibility = Visibility.Hidden
            LB_ZM37.Visibility = Visibility.Hidden
            LB_ZL37.Visibility = Visibility.Hidden
            ' The name is kept in ZDYmz37 even when the path is empty.
            ZDYmz37 = TB_ZM37.Text
            ZDY_G()
        Else
            Try
                Process.Start(ZDYap37)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 38, setting ZDY_BO38 to True.
    ''' </summary>
    Public Sub ZDY_B38()
        LB_ZM38.Visibility = Visibility.Visible
        LB_ZL38.Visibility = Visibility.Visible
        TB_ZM38.Visibility = Visibility.Visible
        TB_ZL38.Visibility = Visibility.Visible
        BT_Z38.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z38.Opacity = 1
        BT_Z38.Content = "√ "
        IM_ZDY38.Source = Nothing
        ZDY_BO38 = True
    End Sub
    ''' <summary>
    ''' Clears slot 38; ZDYap38 becomes Nothing.
    ''' </summary>
    Public Sub ZDY_D38()
        LB_ZM38.Visibility = Visibility.Hidden
        LB_ZL38.Visibility = Visibility.Hidden
        TB_ZM38.Visibility = Visibility.Hidden
        TB_ZL38.Visibility = Visibility.Hidden
        IM_ZDY38.Source = Nothing
        BT_Z38.Content = ""
        BT_Z38.Opacity = 0.2
        ZDYap38 = Nothing
        ZDY_G()
        ZDY_BO38 = False
    End Sub
    ''' <summary>
    ''' Slot 38 click handler, which commits or launches depending on ZDY_BO38.
    ''' </summary>
    Public Sub ZDY_Z38() Handles BT_Z38.Click
        If ZDY_BO38 = True Then
            ZDYap38 = TB_ZL38.Text
            If TB_ZL38.Text <> "" Then
                If TB_ZM38.Text <> "" Then
                    BT_Z38.Content = TB_ZM38.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL38.Text) <> "" Then
                            BT_Z38.Content = Path.GetFileName(TB_ZL38.Text)
                        Else
                            BT_Z38.Content = TB_ZL38.Text
                        End If
                    Catch ex As Exception
                        BT_Z38.Content = TB_ZL38.Text
                    End Try
                End If
                BT_Z38.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                Try
                    IM_ZDY38.Source = GetIcon(ZDYap38)
                Catch ex As Exception
                    IM_ZDY38.Source = Nothing
                End Try
                ZDY_G()
                BT_Z38.Opacity = 1
                BT_Z38.HorizontalContentAlignment = Windows.HorizontalAlignment.Center
                ZDY_BO38 = False
            Else
                ' An empty path leaves slot 38 dimmed and still in edit mode.
                BT_Z38.Content = ""
                BT_Z38.Opacity = 0.2
            End If
            IM_ZDY38.Visibility = Visibility.Visible
            TB_ZM38.Visibility = Visibility.Hidden
            TB_ZL38.Visibility = Visibility.Hidden
            LB_ZM38.Visibility = Visibility.Hidden
            LB_ZL38.Visibility = Visibility.Hidden
            ZDYmz38 = TB_ZM38.Text
            ZDY_G()
        Else
            Try
                Process.Start(ZDYap38)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 39: it shows the editors, sets a right-aligned check mark, blanks
    ''' IM_ZDY39 and sets ZDY_BO39 True.
    ''' </summary>
    Public Sub ZDY_B39()
        LB_ZM39.Visibility = Visibility.Visible
        LB_ZL39.Visibility = Visibility.Visible
        TB_ZM39.Visibility = Visibility.Visible
        TB_ZL39.Visibility = Visibility.Visible
        BT_Z39.HorizontalContentAlignment = Windows.HorizontalAlignment.Right
        BT_Z39.Opacity = 1
        BT_Z39.Content = "√ "
        IM_ZDY39.Source = Nothing
        ZDY_BO39 = True
    End Sub

End Class
