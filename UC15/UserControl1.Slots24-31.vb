' Drives slots 24 to 31 of a row of user-defined buttons. Each slot has a button BT_Zn, an icon
' IM_ZDYn, a caption box TB_ZMn and a target box TB_ZLn with their labels, a mode flag ZDY_BOn, a
' stored target ZDYapn and a stored caption ZDYmzn. ZDY_Bn puts a slot into edit mode. The slot's
' click handler then either commits the two boxes into the stored fields or, when the flag is off,
' passes the stored target to Process.Start. ZDY_Dn empties a slot and dims it to 0.2 opacity, and
' both committing and clearing end by calling ZDY_G.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports System.Windows.Threading
Imports System.IO
Imports System.Windows.Media.Effects
Imports Microsoft.Win32

Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Enters edit mode for slot 24: the two boxes and their labels appear and the button shows a
    ''' right-aligned check mark. Because of that, the next click on BT_Z24 commits instead of
    ''' launching. ZDYap24 is not touched here; only a commit in ZDY_Z24 or a clear in ZDY_D24
    ''' replaces it.
    ''' </summary>
    Sub ZDY_B24()
        LB_ZM24.Visibility = Visibility.Visible
        LB_ZL24.Visibility = Visibility.Visible
        TB_ZM24.Visibility = Visibility.Visible
        TB_ZL24.Visibility = Visibility.Visible
        BT_Z24.HorizontalContentAlignment = HorizontalAlignment.Right
        ' Opacity is forced to 1 so that a slot that was empty and dimmed looks active while it is
        ' being edited.
        BT_Z24.Opacity = 1
        BT_Z24.Content = "√ "
        IM_ZDY24.Source = Nothing
        ZDY_BO24 = True
    End Sub

    ''' <summary>
    ''' Clears slot 24. ZDYap24 is set to Nothing before ZDY_G is called, and ZDY_BO24 is still True
    ''' during that call; it drops to False only afterwards. ZDYmz24 is left as it was.
    ''' </summary>
    Sub ZDY_D24()
        LB_ZM24.Visibility = Visibility.Hidden
        LB_ZL24.Visibility = Visibility.Hidden
        TB_ZM24.Visibility = Visibility.Hidden
        TB_ZL24.Visibility = Visibility.Hidden
        IM_ZDY24.Source = Nothing
        BT_Z24.Content = ""
        BT_Z24.Opacity = 0.2
        ' With ZDYap24 at Nothing and the flag False, a later click reaches
        ' Process.Start(Nothing), whose ArgumentNullException is swallowed, so the click does
        ' nothing.
        ZDYap24 = Nothing
        ZDY_G()
        ZDY_BO24 = False
    End Sub

    ''' <summary>
    ''' Handles clicks in two roles chosen by ZDY_BO24: in edit mode it copies the boxes into
    ''' ZDYap24 and ZDYmz24 and redraws the button; otherwise it launches ZDYap24.
    ''' </summary>
    Sub ZDY_Z24() Handles BT_Z24.Click
        If ZDY_BO24 Then
            ' The target is stored before the emptiness test, so committing an empty box replaces
            ' any earlier target with an empty string.
            ZDYap24 = TB_ZL24.Text
            If TB_ZL24.Text <> "" Then
                ' The caption is chosen in order: the typed name, then the last path segment of
                ' the target, then the raw target text.
                If TB_ZM24.Text <> "" Then
                    BT_Z24.Content = TB_ZM24.Text
                Else
                    Try
                        ' Path.GetFileName keeps what follows the last directory separator, so
                        ' "C:\Tools\app.exe" gives "app.exe", while "C:\Tools\" gives "" and the
                        ' raw text is used. On .NET Framework, characters that are invalid in a
                        ' path make it throw, and the Catch also falls back to the raw text.
                        If Path.GetFileName(TB_ZL24.Text) <> "" Then
                            BT_Z24.Content = Path.GetFileName(TB_ZL24.Text)
                        Else
                            BT_Z24.Content = TB_ZL24.Text
                        End If
                    Catch ex As Exception
                        BT_Z24.Content = TB_ZL24.Text
                    End Try
                End If
                BT_Z24.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    ' The icon is read from ZDYap24, which equals TB_ZL24.Text at this point. Any
                    ' exception from GetIcon leaves the slot with its caption and no icon.
                    IM_ZDY24.Source = GetIcon(ZDYap24)
                Catch ex As Exception
                    IM_ZDY24.Source = Nothing
                End Try
                ' ZDY_G runs here and again at the end of the edit branch. During this first call
                ' ZDYmz24 still holds the previous caption, because it is copied from TB_ZM24 only
                ' further down.
                ZDY_G()
                BT_Z24.Opacity = 1
                BT_Z24.HorizontalContentAlignment = HorizontalAlignment.Center
                ' Only a non-empty target leaves edit mode. On the empty branch ZDY_BO24 stays
                ' True, so the next click runs this commit branch again instead of Process.Start.
                ZDY_BO24 = False
            Else
                ' An empty target gives the same blank, dimmed button that ZDY_D24 leaves. The
                ' icon image is still made visible below, with the Source that ZDY_B24 set to
                ' Nothing.
                BT_Z24.Content = ""
                BT_Z24.Opacity = 0.2
            End If
            IM_ZDY24.Visibility = Visibility.Visible
            TB_ZM24.Visibility = Visibility.Hidden
            TB_ZL24.Visibility = Visibility.Hidden
            LB_ZM24.Visibility = Visibility.Hidden
            LB_ZL24.Visibility = Visibility.Hidden
            ' The caption box is saved in both branches, so a name typed with an empty target is
            ' still recorded in ZDYmz24.
            ZDYmz24 = TB_ZM24.Text
            ZDY_G()
        Else
            ' Launch mode passes the stored text to Process.Start as it is, with no trimming or
            ' quoting. Any failure, such as a missing file or a Nothing target, is discarded
            ' without a message.
            Try
                Process.Start(ZDYap24)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Slot 25 repeats the edit, clear and click sequence of slot 24. In this code every method
    ''' reads and writes only the controls and fields with its own number, apart from the shared
    ''' call to ZDY_G.
    ''' </summary>
    Sub ZDY_B25()
        LB_ZM25.Visibility = Visibility.Visible
        LB_ZL25.Visibility = Visibility.Visible
        TB_ZM25.Visibility = Visibility.Visible
        TB_ZL25.Visibility = Visibility.Visible
        BT_Z25.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z25.Opacity = 1
        BT_Z25.Content = "√ "
        IM_ZDY25.Source = Nothing
        ZDY_BO25 = True
    End Sub

    ''' <summary>
    ''' Afterwards BT_Z25 is blank at 0.2 opacity, ZDYap25 is Nothing and ZDY_BO25 is False, so a
    ''' click goes to the launch branch and fails without effect.
    ''' </summary>
    Sub ZDY_D25()
        LB_ZM25.Visibility = Visibility.Hidden
        LB_ZL25.Visibility = Visibility.Hidden
        TB_ZM25.Visibility = Visibility.Hidden
        TB_ZL25.Visibility = Visibility.Hidden
        IM_ZDY25.Source = Nothing
        BT_Z25.Content = ""
        BT_Z25.Opacity = 0.2
        ZDYap25 = Nothing
        ZDY_G()
        ZDY_BO25 = False
    End Sub

    ''' <summary>
    ''' Example: with an empty caption box and the target "D:\Docs\plan.txt", the button reads
    ''' "plan.txt", is centred at full opacity and shows GetIcon's image, and the next click
    ''' launches that path.
    ''' </summary>
    Sub ZDY_Z25() Handles BT_Z25.Click
        If ZDY_BO25 Then
            ZDYap25 = TB_ZL25.Text
            ' Example: clearing TB_ZL25 and clicking stores "" in ZDYap25, dims the button and
            ' keeps ZDY_BO25 True, while the boxes are hidden anyway.
            If TB_ZL25.Text <> "" Then
                If TB_ZM25.Text <> "" Then
                    BT_Z25.Content = TB_ZM25.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL25.Text) <> "" Then
                            BT_Z25.Content = Path.GetFileName(TB_ZL25.Text)
                        Else
                            BT_Z25.Content = TB_ZL25.Text
                        End If
                    Catch ex As Exception
                        BT_Z25.Content = TB_ZL25.Text
                    End Try
                End If
                BT_Z25.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY25.Source = GetIcon(ZDYap25)
                Catch ex As Exception
                    IM_ZDY25.Source = Nothing
                End Try
                ZDY_G()
                BT_Z25.Opacity = 1
                BT_Z25.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO25 = False
            Else
                BT_Z25.Content = ""
                BT_Z25.Opacity = 0.2
            End If
            IM_ZDY25.Visibility = Visibility.Visible
            TB_ZM25.Visibility = Visibility.Hidden
            TB_ZL25.Visibility = Visibility.Hidden
            LB_ZM25.Visibility = Visibility.Hidden
            LB_ZL25.Visibility = Visibility.Hidden
            ZDYmz25 = TB_ZM25.Text
            ZDY_G()
        Else
            Try
                Process.Start(ZDYap25)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 26; ZDY_Z26 reads the boxes it shows here.
    ''' </summary>
    Sub ZDY_B26()
        LB_ZM26.Visibility = Visibility.Visible
        LB_ZL26.Visibility = Visibility.Visible
        TB_ZM26.Visibility = Visibility.Visible
        TB_ZL26.Visibility = Visibility.Visible
        BT_Z26.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z26.Opacity = 1
        BT_Z26.Content = "√ "
        IM_ZDY26.Source = Nothing
        ZDY_BO26 = True
    End Sub

    ''' <summary>
    ''' Empties slot 26 in the same order as ZDY_D24: the target goes to Nothing, ZDY_G is called,
    ''' and then the flag drops.
    ''' </summary>
    Sub ZDY_D26()
        LB_ZM26.Visibility = Visibility.Hidden
        LB_ZL26.Visibility = Visibility.Hidden
        TB_ZM26.Visibility = Visibility.Hidden
        TB_ZL26.Visibility = Visibility.Hidden
        IM_ZDY26.Source = Nothing
        BT_Z26.Content = ""
        BT_Z26.Opacity = 0.2
        ZDYap26 = Nothing
        ZDY_G()
        ZDY_BO26 = False
    End Sub

    ''' <summary>
    ''' Example: with the name "Editor" and the target "C:\Apps\edit.exe", the typed name wins and
    ''' the button reads "Editor", while the full path is kept only in ZDYap26 for launching.
    ''' </summary>
    Sub ZDY_Z26() Handles BT_Z26.Click
        If ZDY_BO26 Then
            ZDYap26 = TB_ZL26.Text
            If TB_ZL26.Text <> "" Then

                If TB_ZM26.Text <> "" Then
                    BT_Z26.Content = TB_ZM26.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL26.Text) <> "" Then
                            BT_Z26.Content = Path.GetFileName(TB_ZL26.Text)
                        Else
                            BT_Z26.Content = TB_ZL26.Text
                        End If
                    Catch ex As Exception
                        BT_Z26.Content = TB_ZL26.Text
                    End Try
                End If
                BT_Z26.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY26.Source = GetIcon(ZDYap26)
                Catch ex As Exception
                    IM_ZDY26.Source = Nothing
                End Try
                ZDY_G()
                BT_Z26.Opacity = 1
                BT_Z26.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO26 = False
            Else
                BT_Z26.Content = ""
                BT_Z26.Opacity = 0.2
            End If
            IM_ZDY26.Visibility = Visibility.Visible
            TB_ZM26.Visibility = Visibility.Hidden
            TB_ZL26.Visibility = Visibility.Hidden
            LB_ZM26.Visibility = Visibility.Hidden
            LB_ZL26.Visibility = Visibility.Hidden
            ZDYmz26 = TB_ZM26.Text
            ZDY_G()
        Else
            Try
                ' The target is handed to Process.Start exactly as typed; a failure leaves the
                ' slot unchanged and shows nothing.
                Process.Start(ZDYap26)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 27; the check mark stays until ZDY_Z27 replaces the content.
    ''' </summary>
    Sub ZDY_B27()
        LB_ZM27.Visibility = Visibility.Visible
        LB_ZL27.Visibility = Visibility.Visible
        TB_ZM27.Visibility = Visibility.Visible
        TB_ZL27.Visibility = Visibility.Visible
        BT_Z27.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z27.Opacity = 1
        BT_Z27.Content = "√ "
        IM_ZDY27.Source = Nothing
        ZDY_BO27 = True
    End Sub

    ''' <summary>
    ''' Clears slot 27: the icon, caption and target are dropped and the button is dimmed.
    ''' </summary>
    Sub ZDY_D27()
        LB_ZM27.Visibility = Visibility.Hidden
        LB_ZL27.Visibility = Visibility.Hidden
        TB_ZM27.Visibility = Visibility.Hidden
        TB_ZL27.Visibility = Visibility.Hidden
        IM_ZDY27.Source = Nothing
        BT_Z27.Content = ""
        BT_Z27.Opacity = 0.2
        ZDYap27 = Nothing
        ZDY_G()
        ZDY_BO27 = False
    End Sub

    ''' <summary>
    ''' Click handler for slot 27 with the same commit and launch branches as ZDY_Z24.
    ''' </summary>
    Sub ZDY_Z27() Handles BT_Z27.Click
        If ZDY_BO27 Then
            ZDYap27 = TB_ZL27.Text
            If TB_ZL27.Text <> "" Then
                If TB_ZM27.Text <> "" Then
                    BT_Z27.Content = TB_ZM27.Text
                Else
                    Try
                        ' Example: the target "C:\" has no segment after its separator, so
                        ' GetFileName returns "" and the button shows "C:\" itself.
                        If Path.GetFileName(TB_ZL27.Text) <> "" Then
                            BT_Z27.Content = Path.GetFileName(TB_ZL27.Text)
                        Else
                            BT_Z27.Content = TB_ZL27.Text
                        End If
                    Catch ex As Exception
                        BT_Z27.Content = TB_ZL27.Text
                    End Try
                End If
                BT_Z27.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY27.Source = GetIcon(ZDYap27)
                Catch ex As Exception
                    IM_ZDY27.Source = Nothing
                End Try
                ZDY_G()
                BT_Z27.Opacity = 1
                BT_Z27.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO27 = False
            Else
                BT_Z27.Content = ""
                BT_Z27.Opacity = 0.2
            End If
            IM_ZDY27.Visibility = Visibility.Visible
            TB_ZM27.Visibility = Visibility.Hidden
            TB_ZL27.Visibility = Visibility.Hidden
            LB_ZM27.Visibility = Visibility.Hidden
            LB_ZL27.Visibility = Visibility.Hidden
            ZDYmz27 = TB_ZM27.Text
            ZDY_G()
        Else
            Try
                Process.Start(ZDYap27)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 28; the icon is cleared here so that a stale image is not shown over the
    ''' check mark.
    ''' </summary>
    Sub ZDY_B28()
        LB_ZM28.Visibility = Visibility.Visible
        LB_ZL28.Visibility = Visibility.Visible
        TB_ZM28.Visibility = Visibility.Visible
        TB_ZL28.Visibility = Visibility.Visible
        BT_Z28.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z28.Opacity = 1
        BT_Z28.Content = "√ "
        IM_ZDY28.Source = Nothing
        ZDY_BO28 = True
    End Sub

    ''' <summary>
    ''' Clears slot 28; ZDYmz28 keeps its last caption because only ZDY_Z28 writes it.
    ''' </summary>
    Sub ZDY_D28()
        LB_ZM28.Visibility = Visibility.Hidden
        LB_ZL28.Visibility = Visibility.Hidden
        TB_ZM28.Visibility = Visibility.Hidden
        TB_ZL28.Visibility = Visibility.Hidden
        IM_ZDY28.Source = Nothing
        BT_Z28.Content = ""
        BT_Z28.Opacity = 0.2
        ZDYap28 = Nothing
        ZDY_G()
        ZDY_BO28 = False
    End Sub

    ''' <summary>
    ''' Click handler for slot 28; ZDY_BO28 selects between committing the boxes and launching
    ''' ZDYap28.
    ''' </summary>
    Sub ZDY_Z28() Handles BT_Z28.Click
        If ZDY_BO28 Then
            ZDYap28 = TB_ZL28.Text
            If TB_ZL28.Text <> "" Then

                If TB_ZM28.Text <> "" Then
                    BT_Z28.Content = TB_ZM28.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL28.Text) <> "" Then
                            BT_Z28.Content = Path.GetFileName(TB_ZL28.Text)
                        Else
                            BT_Z28.Content = TB_ZL28.Text
                        End If
                    Catch ex As Exception
                        BT_Z28.Content = TB_ZL28.Text
                    End Try
                End If
                BT_Z28.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY28.Source = GetIcon(ZDYap28)
                Catch ex As Exception
                    IM_ZDY28.Source = Nothing
                End Try
                ZDY_G()
                BT_Z28.Opacity = 1
                BT_Z28.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO28 = False
            Else
                ' Reached only for an empty target; the button is blanked, but ZDY_BO28 is not
                ' reset.
                BT_Z28.Content = ""
                BT_Z28.Opacity = 0.2
            End If
            IM_ZDY28.Visibility = Visibility.Visible
            TB_ZM28.Visibility = Visibility.Hidden
            TB_ZL28.Visibility = Visibility.Hidden
            LB_ZM28.Visibility = Visibility.Hidden
            LB_ZL28.Visibility = Visibility.Hidden
            ZDYmz28 = TB_ZM28.Text
            ZDY_G()
        Else
            Try
                Process.Start(ZDYap28)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 29; opacity 1 and right alignment mark the slot as being edited.
    ''' </summary>
    Sub ZDY_B29()
        LB_ZM29.Visibility = Visibility.Visible
        LB_ZL29.Visibility = Visibility.Visible
        TB_ZM29.Visibility = Visibility.Visible
        TB_ZL29.Visibility = Visibility.Visible
        BT_Z29.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z29.Opacity = 1
        BT_Z29.Content = "√ "
        IM_ZDY29.Source = Nothing
        ZDY_BO29 = True
    End Sub

    ''' <summary>
    ''' Clears slot 29 and calls ZDY_G while ZDY_BO29 is still True.
    ''' </summary>
    Sub ZDY_D29()
        LB_ZM29.Visibility = Visibility.Hidden
        LB_ZL29.Visibility = Visibility.Hidden
        TB_ZM29.Visibility = Visibility.Hidden
        TB_ZL29.Visibility = Visibility.Hidden
        IM_ZDY29.Source = Nothing
        BT_Z29.Content = ""
        BT_Z29.Opacity = 0.2
        ZDYap29 = Nothing
        ZDY_G()
        ZDY_BO29 = False
    End Sub

    ''' <summary>
    ''' Click handler for slot 29. A commit calls ZDY_G twice, once before and once after ZDYmz29 is
    ''' updated.
    ''' </summary>
    Sub ZDY_Z29() Handles BT_Z29.Click
        If ZDY_BO29 Then
            ZDYap29 = TB_ZL29.Text
            If TB_ZL29.Text <> "" Then

                If TB_ZM29.Text <> "" Then
                    BT_Z29.Content = TB_ZM29.Text
                Else
                    Try
                        If Path.GetFileName(TB_ZL29.Text) <> "" Then
                            BT_Z29.Content = Path.GetFileName(TB_ZL29.Text)
                        Else
                            BT_Z29.Content = TB_ZL29.Text
                        End If
                    Catch ex As Exception
                        BT_Z29.Content = TB_ZL29.Text
                    End Try
                End If
                BT_Z29.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY29.Source = GetIcon(ZDYap29)
                Catch ex As Exception
                    IM_ZDY29.Source = Nothing
                End Try
                ZDY_G()
                BT_Z29.Opacity = 1
                BT_Z29.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO29 = False
            Else
                BT_Z29.Content = ""
                BT_Z29.Opacity = 0.2
            End If
            IM_ZDY29.Visibility = Visibility.Visible
            TB_ZM29.Visibility = Visibility.Hidden
            TB_ZL29.Visibility = Visibility.Hidden
            LB_ZM29.Visibility = Visibility.Hidden
            LB_ZL29.Visibility = Visibility.Hidden
            ZDYmz29 = TB_ZM29.Text
            ZDY_G()
        Else
            Try
                ' Errors from launching ZDYap29 are discarded, so a bad target fails without any
                ' message.
                Process.Start(ZDYap29)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 30; it only shows the boxes and sets ZDY_BO30, and the stored values
    ''' change only on the next click.
    ''' </summary>
    Sub ZDY_B30()
        LB_ZM30.Visibility = Visibility.Visible
        LB_ZL30.Visibility = Visibility.Visible
        TB_ZM30.Visibility = Visibility.Visible
        TB_ZL30.Visibility = Visibility.Visible
        BT_Z30.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z30.Opacity = 1
        BT_Z30.Content = "√ "
        IM_ZDY30.Source = Nothing
        ZDY_BO30 = True
    End Sub

    ''' <summary>
    ''' Clears slot 30 back to the blank, dimmed state with no target.
    ''' </summary>
    Sub ZDY_D30()
        LB_ZM30.Visibility = Visibility.Hidden
        LB_ZL30.Visibility = Visibility.Hidden
        TB_ZM30.Visibility = Visibility.Hidden
        TB_ZL30.Visibility = Visibility.Hidden
        IM_ZDY30.Source = Nothing
        BT_Z30.Content = ""
        BT_Z30.Opacity = 0.2
        ZDYap30 = Nothing
        ZDY_G()
        ZDY_BO30 = False
    End Sub

    ''' <summary>
    ''' Click handler for slot 30, following the same caption order and icon lookup as the other
    ''' slots.
    ''' </summary>
    Sub ZDY_Z30() Handles BT_Z30.Click
        If ZDY_BO30 Then
            ZDYap30 = TB_ZL30.Text
            If TB_ZL30.Text <> "" Then
                If TB_ZM30.Text <> "" Then
                    BT_Z30.Content = TB_ZM30.Text
                Else
                    ' Example: a target such as "notes" with no separator gives "notes" from
                    ' GetFileName, so the caption equals the raw text.
                    Try
                        If Path.GetFileName(TB_ZL30.Text) <> "" Then
                            BT_Z30.Content = Path.GetFileName(TB_ZL30.Text)
                        Else
                            BT_Z30.Content = TB_ZL30.Text
                        End If
                    Catch ex As Exception
                        BT_Z30.Content = TB_ZL30.Text
                    End Try
                End If
                BT_Z30.HorizontalContentAlignment = HorizontalAlignment.Center
                Try
                    IM_ZDY30.Source = GetIcon(ZDYap30)
                Catch ex As Exception
                    IM_ZDY30.Source = Nothing
                End Try
                ZDY_G()
                BT_Z30.Opacity = 1
                BT_Z30.HorizontalContentAlignment = HorizontalAlignment.Center
                ZDY_BO30 = False
            Else
                BT_Z30.Content = ""
                BT_Z30.Opacity = 0.2
            End If
            IM_ZDY30.Visibility = Visibility.Visible
            TB_ZM30.Visibility = Visibility.Hidden
            TB_ZL30.Visibility = Visibility.Hidden
            LB_ZM30.Visibility = Visibility.Hidden
            LB_ZL30.Visibility = Visibility.Hidden
            ZDYmz30 = TB_ZM30.Text
            ZDY_G()
        Else
            Try
                Process.Start(ZDYap30)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for slot 31: the boxes and labels are shown and ZDY_BO31 is set.
    ''' </summary>
    Sub ZDY_B31()
        LB_ZM31.Visibility = Visibility.Visible
        LB_ZL31.Visibility = Visibility.Visible
        TB_ZM31.Visibility = Visibility.Visible
        TB_ZL31.Visibility = Visibility.Visible
        BT_Z31.HorizontalContentAlignment = HorizontalAlignment.Right
        BT_Z31.Opacity = 1
        BT_Z31.Content = "√ "
        IM_ZDY31.Source = Nothing
        ZDY_BO31 = True
    End Sub

    ''' <summary>
    ''' Clears slot 31: ZDYap31 goes to Nothing, ZDY_G is called, and then ZDY_BO31 becomes False.
    ''' </summary>
    Sub ZDY_D31()
        LB_ZM31.Visibility = Visibility.Hidden
        LB_ZL31.Visibility = Visibility.Hidden
        TB_ZM31.Visibility = Visibility.Hidden
        TB_ZL31.Visibility = Visibility.Hidden
        IM_ZDY31.Source = Nothing
        BT_Z31.Content = ""
        BT_Z31.Opacity = 0.2
        ZDYap31 = Nothing
        ZDY_G()
        ZDY_BO31 = False
    End Sub

End Class
