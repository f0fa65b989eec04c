' Runs the launcher slots numbered 16 to 23 on the user control. Each slot has a button, an image,
' and two label and text-box pairs, one for a display name and one for a target path. A B method
' opens a slot's editors and sets its ZDY_BO flag to put it in edit mode. A D method clears the
' slot, and the Z click handler either commits the typed entries or, outside edit mode, starts the
' stored path as a process. Per-slot state is kept in class fields: ZDY_BOn for edit mode, ZDYapn
' for the path and ZDYmzn for the name. The expected order is B, then a Z click to commit, after
' which Z clicks launch.
Imports System.Windows.Markup
Imports System.Windows
Imports Forms = System.Windows.Forms
Imports System.Windows.Forms.WebBrowser
Imports System.IO
Imports System.Windows.Resources
Imports System.Windows.Controls.Control
Imports System.Windows.Controls
Imports System.Xml.Serialization
Imports System.Windows.Media.Effects


Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Resets slot 16 to empty: the editors are hidden, the icon and caption are removed, and the
    ''' button is faded to 0.2 opacity so it reads as unused.
    ''' </summary>
    Public Sub ZDY_D16()
        LB_ZM16.Visibility = Visibility.Hidden
        LB_ZL16.Visibility = Visibility.Hidden
        TB_ZM16.Visibility = Visibility.Hidden
        TB_ZL16.Visibility = Visibility.Hidden

        IM_ZDY16.Source = Nothing
        BT_Z16.Content = ""
        BT_Z16.Opacity = 0.2
        ' With the path set to Nothing, a later click outside edit mode makes Process.Start throw,
        ' and the handler swallows that, so the click does nothing.
        ZDYap16 = Nothing
        ' ZDY_G runs before the edit flag is cleared, so it sees ZDY_BO16 with the value it had
        ' before the reset.
        ZDY_G()
        ZDY_BO16 = False
    End Sub

    ''' <summary>
    ''' Click handler with two modes chosen by ZDY_BO16: True commits the edited name and path, and
    ''' False launches the stored path.
    ''' </summary>
    Public Sub ZDY_Z16() Handles BT_Z16.Click
        If ZDY_BO16 = True Then
            ' The path is stored before the empty check, so committing with an empty box replaces
            ' any earlier path with "".
            ZDYap16 = TB_ZL16.Text
            If TB_ZL16.Text <> "" Then
                ' Caption order: the typed name wins, otherwise the file name from the path,
                ' otherwise the raw path text.
                If TB_ZM16.Text <> "" Then
                    BT_Z16.Content = TB_ZM16.Text
                Else
                    Try
                        ' For example, "C:\Tools\run.exe" gives "run.exe". "C:\Tools\" ends in a
                        ' separator, so GetFileName returns "" and the full text is shown instead.
                        If Path.GetFileName(TB_ZL16.Text) <> "" Then
                            BT_Z16.Content = Path.GetFileName(TB_ZL16.Text)
                        Else
                            BT_Z16.Content = TB_ZL16.Text
                        End If
                    Catch ex As Exception
                        ' If GetFileName throws on text it rejects as a path, the raw text is
                        ' still used, so the button always gets a caption here.
                        BT_Z16.Content = TB_ZL16.Text
                    End Try
                End If
                BT_Z16.HorizontalContentAlignment = HorizontalAlignment.Center

                Try
                    ' GetIcon gets the committed path. If it throws, the image stays empty rather
                    ' than aborting the commit.
                    IM_ZDY16.Source = GetIcon(ZDYap16)
                Catch ex As Exception
                    IM_ZDY16.Source = Nothing
                End Try

                ZDY_G()
                BT_Z16.Opacity = 1
                BT_Z16.HorizontalContentAlignment = HorizontalAlignment.Center
                ' Clearing the flag ends edit mode, so the next click on this button takes the
                ' launch branch.
                ZDY_BO16 = False
            Else
                ' With an empty path the flag is not cleared, so the slot stays in edit mode even
                ' though its editors are hidden below. The next click commits again from the
                ' hidden boxes.
                BT_Z16.Content = ""
                BT_Z16.Opacity = 0.2
            End If
            ' These steps run after either branch: the icon area is shown and both editor pairs
            ' are hidden.
            IM_ZDY16.Visibility = Visibility.Visible
            TB_ZM16.Visibility = Visibility.Hidden
            TB_ZL16.Visibility = Visibility.Hidden
            LB_ZM16.Visibility = Visibility.Hidden
            LB_ZL16.Visibility = Visibility.Hidden
            ' The name is saved even when the path was empty, so ZDYmz16 can hold text for a slot
            ' with no target.
            ZDYmz16 = TB_ZM16.Text

            ZDY_G()
        Else
            Try
                ' Any failure, such as a missing file or a Nothing path after ZDY_D16, is caught
                ' and ignored, so the user gets no error.
                Process.Start(ZDYap16)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens slot 17 for editing. The button turns into a right-aligned check mark at full opacity,
    ''' and clicking it then runs the commit branch of ZDY_Z17 because ZDY_BO17 is set to True here.
    ''' </summary>
    Public Sub ZDY_B17()
        LB_ZM17.Visibility = Visibility.Visible
        LB_ZL17.Visibility = Visibility.Visible
        TB_ZM17.Visibility = Visibility.Visible
        TB_ZL17.Visibility = Visibility.Visible
        BT_Z17.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z17.Opacity = 1
        BT_Z17.Content = "√ "

        ' The icon is cleared while editing. It comes back only when a commit with a non-empty
        ' path calls GetIcon.
        IM_ZDY17.Source = Nothing
        ZDY_BO17 = True
    End Sub

    ''' <summary>
    ''' Returns slot 17 to its faded empty look and drops its path. The flag ends False, so a click
    ''' afterwards tries to launch Nothing, and that failure is swallowed.
    ''' </summary>
    Public Sub ZDY_D17()
        LB_ZM17.Visibility = Visibility.Hidden
        LB_ZL17.Visibility = Visibility.Hidden
        TB_ZM17.Visibility = Visibility.Hidden
        TB_ZL17.Visibility = Visibility.Hidden

        IM_ZDY17.Source = Nothing
        BT_Z17.Content = ""
        BT_Z17.Opacity = 0.2
        ZDYap17 = Nothing
        ZDY_G()
        ZDY_BO17 = False
    End Sub

    ''' <summary>
    ''' Same two-mode handler as slot 16, driven by ZDY_BO17, ZDYap17 and ZDYmz17.
    ''' </summary>
    Public Sub ZDY_Z17() Handles BT_Z17.Click
        If ZDY_BO17 = True Then
            ZDYap17 = TB_ZL17.Text
            If TB_ZL17.Text <> "" Then
                ' A non-empty name box overrides any caption derived from the path.
                If TB_ZM17.Text <> "" Then
                    BT_Z17.Content = TB_ZM17.Text
                Else
                    Try
                        ' A bare "notepad.exe" with no folder returns itself from GetFileName, so
                        ' the caption equals the path text.
                        If Path.GetFileName(TB_ZL17.Text) <> "" Then
                            BT_Z17.Content = Path.GetFileName(TB_ZL17.Text)
                        Else
                            BT_Z17.Content = TB_ZL17.Text
                        End If
                    Catch ex As Exception
                        BT_Z17.Content = TB_ZL17.Text
                    End Try
                End If
                BT_Z17.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY17.Source = GetIcon(ZDYap17)
                Catch ex As Exception
                    IM_ZDY17.Source = Nothing
                End Try
                ZDY_G()

                BT_Z17.Opacity = 1
                BT_Z17.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO17 = False
            Else
                ' An empty path blanks and fades the button but leaves ZDY_BO17 True, so slot 17
                ' remains in edit mode.
                BT_Z17.Content = ""
                BT_Z17.Opacity = 0.2
            End If
            IM_ZDY17.Visibility = Visibility.Visible
            TB_ZM17.Visibility = Visibility.Hidden
            TB_ZL17.Visibility = Visibility.Hidden
            LB_ZM17.Visibility = Visibility.Hidden
            LB_ZL17.Visibility = Visibility.Hidden
            ZDYmz17 = TB_ZM17.Text

            ZDY_G()
        Else
            Try
                ' Runs only when the slot is not in edit mode. Launch errors are silently dropped.
                Process.Start(ZDYap17)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Puts slot 18 in edit mode: the name and path editors appear and the button becomes a "√ "
    ''' confirm control.
    ''' </summary>
    Public Sub ZDY_B18()
        LB_ZM18.Visibility = Visibility.Visible
        LB_ZL18.Visibility = Visibility.Visible
        TB_ZM18.Visibility = Visibility.Visible
        TB_ZL18.Visibility = Visibility.Visible
        BT_Z18.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z18.Opacity = 1
        BT_Z18.Content = "√ "

        IM_ZDY18.Source = Nothing
        ZDY_BO18 = True
    End Sub

    ''' <summary>
    ''' Empties slot 18 and sets ZDY_BO18 False after calling ZDY_G.
    ''' </summary>
    Public Sub ZDY_D18()
        LB_ZM18.Visibility = Visibility.Hidden
        LB_ZL18.Visibility = Visibility.Hidden
        TB_ZM18.Visibility = Visibility.Hidden
        TB_ZL18.Visibility = Visibility.Hidden

        IM_ZDY18.Source = Nothing
        BT_Z18.Content = ""
        BT_Z18.Opacity = 0.2
        ZDYap18 = Nothing
        ZDY_G()
        ZDY_BO18 = False
    End Sub

    ''' <summary>
    ''' Edit-mode clicks commit the slot 18 boxes, and other clicks start ZDYap18.
    ''' </summary>
    Public Sub ZDY_Z18() Handles BT_Z18.Click
        If ZDY_BO18 = True Then
            ZDYap18 = TB_ZL18.Text
            ' This empty test decides whether the slot ends active at opacity 1 or faded at 0.2
            ' and still editable.
            If TB_ZL18.Text <> "" Then
                If TB_ZM18.Text <> "" Then
                    BT_Z18.Content = TB_ZM18.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL18.Text) <> "" Then
                            BT_Z18.Content = Path.GetFileName(TB_ZL18.Text)
                        Else
                            BT_Z18.Content = TB_ZL18.Text
                        End If
                    Catch ex As Exception
                        BT_Z18.Content = TB_ZL18.Text
                    End Try
                End If
                BT_Z18.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    ' The icon comes from the stored field, which at this point equals
                    ' TB_ZL18.Text.
                    IM_ZDY18.Source = GetIcon(ZDYap18)
                Catch ex As Exception
                    IM_ZDY18.Source = Nothing
                End Try
                ZDY_G()

                BT_Z18.Opacity = 1
                BT_Z18.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO18 = False
            Else
                BT_Z18.Content = ""
                BT_Z18.Opacity = 0.2
            End If
            IM_ZDY18.Visibility = Visibility.Visible
            TB_ZM18.Visibility = Visibility.Hidden
            TB_ZL18.Visibility = Visibility.Hidden
            LB_ZM18.Visibility = Visibility.Hidden
            LB_ZL18.Visibility = Visibility.Hidden
            ' The name field is copied on both the filled and the empty-path branch.
            ZDYmz18 = TB_ZM18.Text

            ZDY_G()
        Else
            Try
                ' Outside edit mode the stored path is started, and any exception is discarded.
                Process.Start(ZDYap18)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Enters edit mode for slot 19 by revealing its editors and setting ZDY_BO19.
    ''' </summary>
    Public Sub ZDY_B19()
        LB_ZM19.Visibility = Visibility.Visible
        LB_ZL19.Visibility = Visibility.Visible
        TB_ZM19.Visibility = Visibility.Visible
        TB_ZL19.Visibility = Visibility.Visible
        BT_Z19.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z19.Opacity = 1
        BT_Z19.Content = "√ "

        IM_ZDY19.Source = Nothing
        ZDY_BO19 = True
    End Sub

    ''' <summary>
    ''' Clears slot 19. The path becomes Nothing, but ZDYmz19 keeps whatever name it held.
    ''' </summary>
    Public Sub ZDY_D19()
        LB_ZM19.Visibility = Visibility.Hidden
        LB_ZL19.Visibility = Visibility.Hidden
        TB_ZM19.Visibility = Visibility.Hidden
        TB_ZL19.Visibility = Visibility.Hidden

        IM_ZDY19.Source = Nothing
        BT_Z19.Content = ""
        BT_Z19.Opacity = 0.2
        ZDYap19 = Nothing
        ZDY_G()
        ZDY_BO19 = False
    End Sub

    ''' <summary>
    ''' Commit or launch for slot 19, selected by ZDY_BO19.
    ''' </summary>
    Public Sub ZDY_Z19() Handles BT_Z19.Click
        If ZDY_BO19 = True Then
            ZDYap19 = TB_ZL19.Text
            If TB_ZL19.Text <> "" Then
                If TB_ZM19.Text <> "" Then
                    BT_Z19.Content = TB_ZM19.Text
                Else
                    Try
                        ' "D:\Docs\notes.txt" gives the caption "notes.txt" when the name box is
                        ' empty.
                        If Path.GetFileName(TB_ZL19.Text) <> "" Then
                            BT_Z19.Content = Path.GetFileName(TB_ZL19.Text)
                        Else
                            BT_Z19.Content = TB_ZL19.Text
                        End If
                    Catch ex As Exception
                        BT_Z19.Content = TB_ZL19.Text
                    End Try
                End If
                BT_Z19.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY19.Source = GetIcon(ZDYap19)
                Catch ex As Exception
                    IM_ZDY19.Source = Nothing
                End Try
                ZDY_G()

                BT_Z19.Opacity = 1
                BT_Z19.HorizontalContentAlignment = HorizontalAlignment.Center
                ' Only a commit with a non-empty path leaves edit mode.
                ZDY_BO19 = False
            Else
                BT_Z19.Content = ""
                BT_Z19.Opacity = 0.2
            End If
            IM_ZDY19.Visibility = Visibility.Visible
            TB_ZM19.Visibility = Visibility.Hidden
            TB_ZL19.Visibility = Visibility.Hidden
            LB_ZM19.Visibility = Visibility.Hidden
            LB_ZL19.Visibility = Visibility.Hidden
            ZDYmz19 = TB_ZM19.Text

            ZDY_G()
        Else
            Try
                ' Launching a cleared slot throws here, and the empty Catch keeps the click
                ' harmless.
                Process.Start(ZDYap19)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Slot 20 edit entry. The check-mark caption is right-aligned until a commit recenters it.
    ''' </summary>
    Public Sub ZDY_B20()
        LB_ZM20.Visibility = Visibility.Visible
        LB_ZL20.Visibility = Visibility.Visible
        TB_ZM20.Visibility = Visibility.Visible
        TB_ZL20.Visibility = Visibility.Visible
        BT_Z20.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z20.Opacity = 1
        BT_Z20.Content = "√ "

        IM_ZDY20.Source = Nothing
        ZDY_BO20 = True
    End Sub

    ''' <summary>
    ''' Resets slot 20 and fades its button to 0.2 opacity.
    ''' </summary>
    Public Sub ZDY_D20()
        LB_ZM20.Visibility = Visibility.Hidden
        LB_ZL20.Visibility = Visibility.Hidden
        TB_ZM20.Visibility = Visibility.Hidden
        TB_ZL20.Visibility = Visibility.Hidden

        IM_ZDY20.Source = Nothing
        BT_Z20.Content = ""
        BT_Z20.Opacity = 0.2
        ZDYap20 = Nothing
        ZDY_G()
        ZDY_BO20 = False
    End Sub

    ''' <summary>
    ''' Slot 20 click handler. ZDY_BO20 True means the typed name and path are committed.
    ''' </summary>
    Public Sub ZDY_Z20() Handles BT_Z20.Click
        If ZDY_BO20 = True Then
            ZDYap20 = TB_ZL20.Text
            If TB_ZL20.Text <> "" Then
                If TB_ZM20.Text <> "" Then
                    BT_Z20.Content = TB_ZM20.Text
                Else
                    Try
                        ' A path ending in a separator yields an empty file name, so the whole
                        ' path becomes the caption.
                        If Path.GetFileName(TB_ZL20.Text) <> "" Then
                            BT_Z20.Content = Path.GetFileName(TB_ZL20.Text)
                        Else
                            BT_Z20.Content = TB_ZL20.Text
                        End If
                    Catch ex As Exception
                        BT_Z20.Content = TB_ZL20.Text
                    End Try
                End If
                BT_Z20.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY20.Source = GetIcon(ZDYap20)
                Catch ex As Exception
                    IM_ZDY20.Source = Nothing
                End Try
                ZDY_G()

                BT_Z20.Opacity = 1
                BT_Z20.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO20 = False
            Else
                BT_Z20.Content = ""
                BT_Z20.Opacity = 0.2
            End If
            IM_ZDY20.Visibility = Visibility.Visible
            TB_ZM20.Visibility = Visibility.Hidden
            TB_ZL20.Visibility = Visibility.Hidden
            LB_ZM20.Visibility = Visibility.Hidden
            LB_ZL20.Visibility = Visibility.Hidden
            ' ZDYmz20 takes the name box text whether or not a path was entered.
            ZDYmz20 = TB_ZM20.Text

            ZDY_G()
        Else
            ' A non-editing click starts ZDYap20, and exceptions are swallowed.
            Try
                Process.Start(ZDYap20)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Shows slot 21's editors and arms its commit by setting ZDY_BO21 True.
    ''' </summary>
    Public Sub ZDY_B21()
        LB_ZM21.Visibility = Visibility.Visible
        LB_ZL21.Visibility = Visibility.Visible
        TB_ZM21.Visibility = Visibility.Visible
        TB_ZL21.Visibility = Visibility.Visible
        BT_Z21.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z21.Opacity = 1
        BT_Z21.Content = "√ "

        IM_ZDY21.Source = Nothing
        ZDY_BO21 = True
    End Sub

    ''' <summary>
    ''' Slot 21 reset: the icon, caption and path are cleared, and the edit flag is cleared last.
    ''' </summary>
    Public Sub ZDY_D21()
        LB_ZM21.Visibility = Visibility.Hidden
        LB_ZL21.Visibility = Visibility.Hidden
        TB_ZM21.Visibility = Visibility.Hidden
        TB_ZL21.Visibility = Visibility.Hidden

        IM_ZDY21.Source = Nothing
        BT_Z21.Content = ""
        BT_Z21.Opacity = 0.2
        ZDYap21 = Nothing
        ZDY_G()
        ZDY_BO21 = False
    End Sub

    ''' <summary>
    ''' Slot 21 handler. The flag chooses between saving the boxes and launching the saved path.
    ''' </summary>
    Public Sub ZDY_Z21() Handles BT_Z21.Click
        If ZDY_BO21 = True Then
            ZDYap21 = TB_ZL21.Text
            If TB_ZL21.Text <> "" Then
                If TB_ZM21.Text <> "" Then
                    BT_Z21.Content = TB_ZM21.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL21.Text) <> "" Then
                            BT_Z21.Content = Path.GetFileName(TB_ZL21.Text)
                        Else
                            BT_Z21.Content = TB_ZL21.Text
                        End If
                    Catch ex As Exception
                        BT_Z21.Content = TB_ZL21.Text
                    End Try
                End If
                BT_Z21.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    ' A GetIcon failure leaves slot 21 with a caption but no image.
                    IM_ZDY21.Source = GetIcon(ZDYap21)
                Catch ex As Exception
                    IM_ZDY21.Source = Nothing
                End Try
                ZDY_G()

                BT_Z21.Opacity = 1
                BT_Z21.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO21 = False
            Else
                ' An empty path keeps slot 21 in edit mode with a blank, faded button.
                BT_Z21.Content = ""
                BT_Z21.Opacity = 0.2
            End If
            IM_ZDY21.Visibility = Visibility.Visible
            TB_ZM21.Visibility = Visibility.Hidden
            TB_ZL21.Visibility = Visibility.Hidden
            LB_ZM21.Visibility = Visibility.Hidden
            LB_ZL21.Visibility = Visibility.Hidden
            ZDYmz21 = TB_ZM21.Text

            ZDY_G()
        Else
            Try
                ' Launch errors for slot 21 are ignored.
                Process.Start(ZDYap21)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Slot 22 enters edit mode, and its old icon is cleared until the next successful commit.
    ''' </summary>
    Public Sub ZDY_B22()
        LB_ZM22.Visibility = Visibility.Visible
        LB_ZL22.Visibility = Visibility.Visible
        TB_ZM22.Visibility = Visibility.Visible
        TB_ZL22.Visibility = Visibility.Visible
        BT_Z22.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z22.Opacity = 1
        BT_Z22.Content = "√ "

        IM_ZDY22.Source = Nothing
        ZDY_BO22 = True
    End Sub

    ''' <summary>
    ''' Slot 22 returns to the empty state. Its stored path is set to Nothing.
    ''' </summary>
    Public Sub ZDY_D22()
        LB_ZM22.Visibility = Visibility.Hidden
        LB_ZL22.Visibility = Visibility.Hidden
        TB_ZM22.Visibility = Visibility.Hidden
        TB_ZL22.Visibility = Visibility.Hidden

        IM_ZDY22.Source = Nothing
        BT_Z22.Content = ""
        BT_Z22.Opacity = 0.2
        ZDYap22 = Nothing
        ZDY_G()
        ZDY_BO22 = False
    End Sub

    ''' <summary>
    ''' Slot 22 handler, following the same caption rules: typed name, then file name, then raw
    ''' path.
    ''' </summary>
    Public Sub ZDY_Z22() Handles BT_Z22.Click
        If ZDY_BO22 = True Then
            ZDYap22 = TB_ZL22.Text
            If TB_ZL22.Text <> "" Then
                If TB_ZM22.Text <> "" Then
                    BT_Z22.Content = TB_ZM22.Text
                Else
                    Try
                        ' For "E:\Apps\" GetFileName returns "", so the full "E:\Apps\" text
                        ' becomes the caption.
                        If Path.GetFileName(TB_ZL22.Text) <> "" Then
                            BT_Z22.Content = Path.GetFileName(TB_ZL22.Text)
                        Else
                            BT_Z22.Content = TB_ZL22.Text
                        End If
                    Catch ex As Exception
                        BT_Z22.Content = TB_ZL22.Text
                    End Try
                End If
                BT_Z22.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY22.Source = GetIcon(ZDYap22)
                Catch ex As Exception
                    IM_ZDY22.Source = Nothing
                End Try
                ZDY_G()

                BT_Z22.Opacity = 1
                BT_Z22.HorizontalContentAlignment = HorizontalAlignment.Center
                ' After this the next click launches ZDYap22 instead of committing.
                ZDY_BO22 = False
            Else
                BT_Z22.Content = ""
                BT_Z22.Opacity = 0.2
            End If
            IM_ZDY22.Visibility = Visibility.Visible
            TB_ZM22.Visibility = Visibility.Hidden
            TB_ZL22.Visibility = Visibility.Hidden
            LB_ZM22.Visibility = Visibility.Hidden
            LB_ZL22.Visibility = Visibility.Hidden
            ZDYmz22 = TB_ZM22.Text

            ZDY_G()
        Else
            Try
                ' Errors while starting slot 22's path are swallowed.
                Process.Start(ZDYap22)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Slot 23 edit entry: editors shown, "√ " caption at full opacity, ZDY_BO23 True.
    ''' </summary>
    Public Sub ZDY_B23()
        LB_ZM23.Visibility = Visibility.Visible
        LB_ZL23.Visibility = Visibility.Visible
        TB_ZM23.Visibility = Visibility.Visible
        TB_ZL23.Visibility = Visibility.Visible
        BT_Z23.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z23.Opacity = 1
        BT_Z23.Content = "√ "

        IM_ZDY23.Source = Nothing
        ZDY_BO23 = True
    End Sub

    ''' <summary>
    ''' Slot 23 reset. A later non-editing click attempts to start Nothing and fails silently.
    ''' </summary>
    Public Sub ZDY_D23()
        LB_ZM23.Visibility = Visibility.Hidden
        LB_ZL23.Visibility = Visibility.Hidden
        TB_ZM23.Visibility = Visibility.Hidden
        TB_ZL23.Visibility = Visibility.Hidden

        IM_ZDY23.Source = Nothing
        BT_Z23.Content = ""
        BT_Z23.Opacity = 0.2
        ZDYap23 = Nothing
        ZDY_G()
        ZDY_BO23 = False
    End Sub

    ''' <summary>
    ''' Slot 23 handler. While ZDY_BO23 is True, a click saves the boxes into ZDYap23 and ZDYmz23.
    ''' </summary>
    Public Sub ZDY_Z23() Handles BT_Z23.Click
        If ZDY_BO23 = True Then
            ZDYap23 = TB_ZL23.Text
            If TB_ZL23.Text <> "" Then
                If TB_ZM23.Text <> "" Then
                    BT_Z23.Content = TB_ZM23.Text
                Else
                    Try
                        ' Without a typed name, "C:\Bin\tool.exe" is captioned "tool.exe".
                        If Path.GetFileName(TB_ZL23.Text) <> "" Then
                            BT_Z23.Content = Path.GetFileName(TB_ZL23.Text)
                        Else
                            BT_Z23.Content = TB_ZL23.Text
                        End If
                    Catch ex As Exception
                        BT_Z23.Content = TB_ZL23.Text
                    End Try
                End If
                BT_Z23.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY23.Source = GetIcon(ZDYap23)
                Catch ex As Exception
                    IM_ZDY23.Source = Nothing
                End Try
                ZDY_G()

                BT_Z23.Opacity = 1
                BT_Z23.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO23 = False
            Else
                BT_Z23.Content = ""
                BT_Z23.Opacity = 0.2
            End If
            ' The editors are hidden on both branches, even when the slot stays in edit mode after
            ' an empty path.
            IM_ZDY23.Visibility = Visibility.Visible
            TB_ZM23.Visibility = Visibility.Hidden
            TB_ZL23.Visibility = Visibility.Hidden
            LB_ZM23.Visibility = Visibility.Hidden
            LB_ZL23.Visibility = Visibility.Hidden
            ZDYmz23 = TB_ZM23.Text

            ZDY_G()
        Else
            Try
                ' Starting the saved slot 23 path is best-effort, and any exception is dropped.
                Process.Start(ZDYap23)
            Catch ex As Exception
            End Try
        End If

    End Sub

End Class
