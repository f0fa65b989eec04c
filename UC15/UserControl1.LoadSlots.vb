' Fills the control's fifty numbered slots from the ZDY.xml file in the 自定义 folder each time the
' control raises Loaded. The handler first hides the four TB_ and LB_ controls of every slot, then
' loads the XML and walks the root's children in order, with slot n taking child n-1. For each
' slot whose stored number matches, the stored path and name go into the slot's text boxes and
' into fields that outlive the handler, the button gets a caption and the image gets an icon from
' GetIcon. When that first attempt throws, the slot's path goes to ZDY_ZDYap, ZDY_LZ runs, and
' ZDY_ZDYZ1 joined to the executable's folder becomes the slot's path instead. A slot that throws
' outside those guarded steps ends loading for every slot after it, while a missing or unreadable
' file shows a message and sets Bo_ZDY.
Imports System.Windows
Imports System.Windows.Media.Animation
Imports System.IO
Imports Microsoft.Win32


Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Wired to Loaded through Handles, so no code calls it directly. WPF can raise Loaded again
    ''' when the control is re-added to the visual tree, and every such run rereads the file and
    ''' reassigns all slot fields and controls from scratch.
    ''' </summary>
    Public Sub ZDY_DQ() Handles Me.Loaded
        ' Path accumulators, one per slot. Each starts empty on every run, so the single append
        ' below leaves exactly the path text plus one line break, which Replace then strips off
        ' again.
        Dim ZDY_gx As String = ""
        Dim ZDY_gx2 As String = ""
        Dim ZDY_gx3 As String = ""
        Dim ZDY_gx4 As String = ""
        Dim ZDY_gx5 As String = ""
        Dim ZDY_gx6 As String = ""
        Dim ZDY_gx7 As String = ""
        Dim ZDY_gx8 As String = ""
        Dim ZDY_gx9 As String = ""
        Dim ZDY_gx10 As String = ""
        Dim ZDY_gx11 As String = ""
        Dim ZDY_gx12 As String = ""
        Dim ZDY_gx13 As String = ""
        Dim ZDY_gx14 As String = ""
        Dim ZDY_gx15 As String = ""
        Dim ZDY_gx16 As String = ""
        Dim ZDY_gx17 As String = ""
        Dim ZDY_gx18 As String = ""
        Dim ZDY_gx19 As String = ""
        Dim ZDY_gx20 As String = ""
        Dim ZDY_gx21 As String = ""
        Dim ZDY_gx22 As String = ""
        Dim ZDY_gx23 As String = ""
        Dim ZDY_gx24 As String = ""
        Dim ZDY_gx25 As String = ""
        Dim ZDY_gx26 As String = ""
        Dim ZDY_gx27 As String = ""
        Dim ZDY_gx28 As String = ""
        Dim ZDY_gx29 As String = ""
        Dim ZDY_gx30 As String = ""
        Dim ZDY_gx31 As String = ""
        Dim ZDY_gx32 As String = ""
        Dim ZDY_gx33 As String = ""
        Dim ZDY_gx34 As String = ""
        Dim ZDY_gx35 As String = ""
        Dim ZDY_gx36 As String = ""
        Dim ZDY_gx37 As String = ""
        Dim ZDY_gx38 As String = ""
        Dim ZDY_gx39 As String = ""
        Dim ZDY_gx40 As String = ""
        Dim ZDY_gx41 As String = ""
        Dim ZDY_gx42 As String = ""
        Dim ZDY_gx43 As String = ""
        Dim ZDY_gx44 As String = ""
        Dim ZDY_gx45 As String = ""
        Dim ZDY_gx46 As String = ""
        Dim ZDY_gx47 As String = ""
        Dim ZDY_gx48 As String = ""
        Dim ZDY_gx49 As String = ""
        Dim ZDY_gx50 As String = ""
        ' Name accumulators for the third child of each entry, built the same way as the path
        ' ones. A non-empty result becomes the slot's button caption ahead of anything derived
        ' from the path.
        Dim ZDY_zm As String = ""
        Dim ZDY_zm2 As String = ""
        Dim ZDY_zm3 As String = ""
        Dim ZDY_zm4 As String = ""
        Dim ZDY_zm5 As String = ""
        Dim ZDY_zm6 As String = ""
        Dim ZDY_zm7 As String = ""
        Dim ZDY_zm8 As String = ""
        Dim ZDY_zm9 As String = ""
        Dim ZDY_zm10 As String = ""
        Dim ZDY_zm11 As String = ""
        Dim ZDY_zm12 As String = ""
        Dim ZDY_zm13 As String = ""
        Dim ZDY_zm14 As String = ""
        Dim ZDY_zm15 As String = ""
        Dim ZDY_zm16 As String = ""
        Dim ZDY_zm17 As String = ""
        Dim ZDY_zm18 As String = ""
        Dim ZDY_zm19 As String = ""
        Dim ZDY_zm20 As String = ""
        Dim ZDY_zm21 As String = ""
        Dim ZDY_zm22 As String = ""
        Dim ZDY_zm23 As String = ""
        Dim ZDY_zm24 As String = ""
        Dim ZDY_zm25 As String = ""
        Dim ZDY_zm26 As String = ""
        Dim ZDY_zm27 As String = ""
        Dim ZDY_zm28 As String = ""
        Dim ZDY_zm29 As String = ""
        Dim ZDY_zm30 As String = ""
        Dim ZDY_zm31 As String = ""
        Dim ZDY_zm32 As String = ""
        Dim ZDY_zm33 As String = ""
        Dim ZDY_zm34 As String = ""
        Dim ZDY_zm35 As String = ""
        Dim ZDY_zm36 As String = ""
        Dim ZDY_zm37 As String = ""
        Dim ZDY_zm38 As String = ""
        Dim ZDY_zm39 As String = ""
        Dim ZDY_zm40 As String = ""
        Dim ZDY_zm41 As String = ""
        Dim ZDY_zm42 As String = ""
        Dim ZDY_zm43 As String = ""
        Dim ZDY_zm44 As String = ""
        Dim ZDY_zm45 As String = ""
        Dim ZDY_zm46 As String = ""
        Dim ZDY_zm47 As String = ""
        Dim ZDY_zm48 As String = ""
        Dim ZDY_zm49 As String = ""
        Dim ZDY_zm50 As String = ""

        ' All four TB_ and LB_ controls of every slot are hidden before loading. Hidden keeps
        ' their layout space, unlike Collapsed, and nothing later in this method makes them
        ' visible again, so loading fills TB_ZL and TB_ZM text without showing it.
        TB_ZM1.Visibility = Visibility.Hidden
        TB_ZL1.Visibility = Visibility.Hidden
        LB_ZM1.Visibility = Visibility.Hidden
        LB_ZL1.Visibility = Visibility.Hidden
        TB_ZM2.Visibility = Visibility.Hidden
        TB_ZL2.Visibility = Visibility.Hidden
        LB_ZM2.Visibility = Visibility.Hidden
        LB_ZL2.Visibility = Visibility.Hidden
        TB_ZM3.Visibility = Visibility.Hidden
        TB_ZL3.Visibility = Visibility.Hidden
        LB_ZM3.Visibility = Visibility.Hidden
        LB_ZL3.Visibility = Visibility.Hidden
        TB_ZM4.Visibility = Visibility.Hidden
        TB_ZL4.Visibility = Visibility.Hidden
        LB_ZM4.Visibility = Visibility.Hidden
        LB_ZL4.Visibility = Visibility.Hidden
        TB_ZM5.Visibility = Visibility.Hidden
        TB_ZL5.Visibility = Visibility.Hidden
        LB_ZM5.Visibility = Visibility.Hidden
        LB_ZL5.Visibility = Visibility.Hidden
        TB_ZM6.Visibility = Visibility.Hidden
        TB_ZL6.Visibility = Visibility.Hidden
        LB_ZM6.Visibility = Visibility.Hidden
        LB_ZL6.Visibility = Visibility.Hidden
        TB_ZM7.Visibility = Visibility.Hidden
        TB_ZL7.Visibility = Visibility.Hidden
        LB_ZM7.Visibility = Visibility.Hidden
        LB_ZL7.Visibility = Visibility.Hidden
        TB_ZM8.Visibility = Visibility.Hidden
        TB_ZL8.Visibility = Visibility.Hidden
        LB_ZM8.Visibility = Visibility.Hidden
        LB_ZL8.Visibility = Visibility.Hidden
        TB_ZM9.Visibility = Visibility.Hidden
        TB_ZL9.Visibility = Visibility.Hidden
        LB_ZM9.Visibility = Visibility.Hidden
        LB_ZL9.Visibility = Visibility.Hidden
        ' Same four hides for slot 10. Each group must name one slot's controls only, since a
        ' control left out here keeps whatever visibility it had before this handler ran.
        TB_ZM10.Visibility = Visibility.Hidden
        TB_ZL10.Visibility = Visibility.Hidden
        LB_ZM10.Visibility = Visibility.Hidden
        LB_ZL10.Visibility = Visibility.Hidden
        TB_ZM11.Visibility = Visibility.Hidden
        TB_ZL11.Visibility = Visibility.Hidden
        LB_ZM11.Visibility = Visibility.Hidden
        LB_ZL11.Visibility = Visibility.Hidden
        TB_ZM12.Visibility = Visibility.Hidden
        TB_ZL12.Visibility = Visibility.Hidden
        LB_ZM12.Visibility = Visibility.Hidden
        LB_ZL12.Visibility = Visibility.Hidden
        TB_ZM13.Visibility = Visibility.Hidden
        TB_ZL13.Visibility = Visibility.Hidden
        LB_ZM13.Visibility = Visibility.Hidden
        LB_ZL13.Visibility = Visibility.Hidden
        TB_ZM14.Visibility = Visibility.Hidden
        TB_ZL14.Visibility = Visibility.Hidden
        LB_ZM14.Visibility = Visibility.Hidden
        LB_ZL14.Visibility = Visibility.Hidden
        TB_ZM15.Visibility = Visibility.Hidden
        TB_ZL15.Visibility = Visibility.Hidden
        LB_ZM15.Visibility = Visibility.Hidden
        LB_ZL15.Visibility = Visibility.Hidden
        TB_ZM16.Visibility = Visibility.Hidden
        TB_ZL16.Visibility = Visibility.Hidden
        LB_ZM16.Visibility = Visibility.Hidden
        LB_ZL16.Visibility = Visibility.Hidden
        TB_ZM17.Visibility = Visibility.Hidden
        TB_ZL17.Visibility = Visibility.Hidden
        LB_ZM17.Visibility = Visibility.Hidden
        LB_ZL17.Visibility = Visibility.Hidden
        TB_ZM18.Visibility = Visibility.Hidden
        TB_ZL18.Visibility = Visibility.Hidden
        LB_ZM18.Visibility = Visibility.Hidden
        LB_ZL18.Visibility = Visibility.Hidden
        TB_ZM19.Visibility = Visibility.Hidden
        TB_ZL19.Visibility = Visibility.Hidden
        LB_ZM19.Visibility = Visibility.Hidden
        LB_ZL19.Visibility = Visibility.Hidden
        TB_ZM20.Visibility = Visibility.Hidden
        TB_ZL20.Visibility = Visibility.Hidden
        LB_ZM20.Visibility = Visibility.Hidden
        LB_ZL20.Visibility = Visibility.Hidden
        TB_ZM21.Visibility = Visibility.Hidden
        TB_ZL21.Visibility = Visibility.Hidden
        LB_ZM21.Visibility = Visibility.Hidden
        LB_ZL21.Visibility = Visibility.Hidden
        TB_ZM22.Visibility = Visibility.Hidden
        TB_ZL22.Visibility = Visibility.Hidden
        LB_ZM22.Visibility = Visibility.Hidden
        LB_ZL22.Visibility = Visibility.Hidden
        TB_ZM23.Visibility = Visibility.Hidden
        TB_ZL23.Visibility = Visibility.Hidden
        LB_ZM23.Visibility = Visibility.Hidden
        LB_ZL23.Visibility = Visibility.Hidden
        TB_ZM24.Visibility = Visibility.Hidden
        TB_ZL24.Visibility = Visibility.Hidden
        LB_ZM24.Visibility = Visibility.Hidden
        LB_ZL24.Visibility = Visibility.Hidden
        TB_ZM25.Visibility = Visibility.Hidden
        TB_ZL25.Visibility = Visibility.Hidden
        LB_ZM25.Visibility = Visibility.Hidden
        LB_ZL25.Visibility = Visibility.Hidden
        TB_ZM26.Visibility = Visibility.Hidden
        TB_ZL26.Visibility = Visibility.Hidden
        LB_ZM26.Visibility = Visibility.Hidden
        LB_ZL26.Visibility = Visibility.Hidden
        TB_ZM27.Visibility = Visibility.Hidden
        TB_ZL27.Visibility = Visibility.Hidden
        LB_ZM27.Visibility = Visibility.Hidden
        LB_ZL27.Visibility = Visibility.Hidden
        TB_ZM28.Visibility = Visibility.Hidden
        TB_ZL28.Visibility = Visibility.Hidden
        LB_ZM28.Visibility = Visibility.Hidden
        LB_ZL28.Visibility = Visibility.Hidden
        TB_ZM29.Visibility = Visibility.Hidden
        TB_ZL29.Visibility = Visibility.Hidden
        LB_ZM29.Visibility = Visibility.Hidden
        LB_ZL29.Visibility = Visibility.Hidden
        TB_ZM30.Visibility = Visibility.Hidden
        TB_ZL30.Visibility = Visibility.Hidden
        LB_ZM30.Visibility = Visibility.Hidden
        LB_ZL30.Visibility = Visibility.Hidden
        TB_ZM31.Visibility = Visibility.Hidden
        TB_ZL31.Visibility = Visibility.Hidden
        LB_ZM31.Visibility = Visibility.Hidden
        LB_ZL31.Visibility = Visibility.Hidden
        TB_ZM32.Visibility = Visibility.Hidden
        TB_ZL32.Visibility = Visibility.Hidden
        LB_ZM32.Visibility = Visibility.Hidden
        LB_ZL32.Visibility = Visibility.Hidden
        TB_ZM33.Visibility = Visibility.Hidden
        TB_ZL33.Visibility = Visibility.Hidden
        LB_ZM33.Visibility = Visibility.Hidden
        LB_ZL33.Visibility = Visibility.Hidden
        TB_ZM34.Visibility = Visibility.Hidden
        TB_ZL34.Visibility = Visibility.Hidden
        LB_ZM34.Visibility = Visibility.Hidden
        LB_ZL34.Visibility = Visibility.Hidden
        TB_ZM35.Visibility = Visibility.Hidden
        TB_ZL35.Visibility = Visibility.Hidden
        LB_ZM35.Visibility = Visibility.Hidden
        LB_ZL35.Visibility = Visibility.Hidden
        TB_ZM36.Visibility = Visibility.Hidden
        TB_ZL36.Visibility = Visibility.Hidden
        LB_ZM36.Visibility = Visibility.Hidden
        LB_ZL36.Visibility = Visibility.Hidden
        TB_ZM37.Visibility = Visibility.Hidden
        TB_ZL37.Visibility = Visibility.Hidden
        LB_ZM37.Visibility = Visibility.Hidden
        LB_ZL37.Visibility = Visibility.Hidden
        TB_ZM38.Visibility = Visibility.Hidden
        TB_ZL38.Visibility = Visibility.Hidden
        LB_ZM38.Visibility = Visibility.Hidden
        LB_ZL38.Visibility = Visibility.Hidden
        TB_ZM39.Visibility = Visibility.Hidden
        TB_ZL39.Visibility = Visibility.Hidden
        LB_ZM39.Visibility = Visibility.Hidden
        LB_ZL39.Visibility = Visibility.Hidden
        TB_ZM40.Visibility = Visibility.Hidden
        TB_ZL40.Visibility = Visibility.Hidden
        LB_ZM40.Visibility = Visibility.Hidden
        LB_ZL40.Visibility = Visibility.Hidden
        TB_ZM41.Visibility = Visibility.Hidden
        TB_ZL41.Visibility = Visibility.Hidden
        LB_ZM41.Visibility = Visibility.Hidden
        LB_ZL41.Visibility = Visibility.Hidden
        TB_ZM42.Visibility = Visibility.Hidden
        TB_ZL42.Visibility = Visibility.Hidden
        LB_ZM42.Visibility = Visibility.Hidden
        LB_ZL42.Visibility = Visibility.Hidden
        TB_ZM43.Visibility = Visibility.Hidden
        TB_ZL43.Visibility = Visibility.Hidden
        LB_ZM43.Visibility = Visibility.Hidden
        LB_ZL43.Visibility = Visibility.Hidden
        TB_ZM44.Visibility = Visibility.Hidden
        TB_ZL44.Visibility = Visibility.Hidden
        LB_ZM44.Visibility = Visibility.Hidden
        LB_ZL44.Visibility = Visibility.Hidden
        TB_ZM45.Visibility = Visibility.Hidden
        TB_ZL45.Visibility = Visibility.Hidden
        LB_ZM45.Visibility = Visibility.Hidden
        LB_ZL45.Visibility = Visibility.Hidden
        TB_ZM46.Visibility = Visibility.Hidden
        TB_ZL46.Visibility = Visibility.Hidden
        LB_ZM46.Visibility = Visibility.Hidden
        LB_ZL46.Visibility = Visibility.Hidden
        TB_ZM47.Visibility = Visibility.Hidden
        TB_ZL47.Visibility = Visibility.Hidden
        LB_ZM47.Visibility = Visibility.Hidden
        LB_ZL47.Visibility = Visibility.Hidden
        TB_ZM48.Visibility = Visibility.Hidden
        TB_ZL48.Visibility = Visibility.Hidden
        LB_ZM48.Visibility = Visibility.Hidden
        LB_ZL48.Visibility = Visibility.Hidden
        TB_ZM49.Visibility = Visibility.Hidden
        TB_ZL49.Visibility = Visibility.Hidden
        LB_ZM49.Visibility = Visibility.Hidden
        LB_ZL49.Visibility = Visibility.Hidden
        ' Last group, for slot 50. The fifty groups match the fifty slots loaded below, so a slot
        ' added to the loading part needs its four controls hidden here as well.
        TB_ZM50.Visibility = Visibility.Hidden
        TB_ZL50.Visibility = Visibility.Hidden
        LB_ZM50.Visibility = Visibility.Hidden
        LB_ZL50.Visibility = Visibility.Hidden


        ' One counter per slot, each an Integer starting at 0, so the single += below leaves it
        ' equal to the converted number and the equality test then checks that number alone.
        Dim i As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim i4 As Integer
        Dim i5 As Integer
        Dim i6 As Integer
        Dim i7 As Integer
        Dim i8 As Integer
        Dim i9 As Integer
        Dim i10 As Integer
        Dim i11 As Integer
        Dim i12 As Integer
        Dim i13 As Integer
        Dim i14 As Integer
        Dim i15 As Integer
        Dim i16 As Integer
        Dim i17 As Integer
        Dim i18 As Integer
        Dim i19 As Integer
        Dim i20 As Integer
        Dim i21 As Integer
        Dim i22 As Integer
        Dim i23 As Integer
        Dim i24 As Integer
        Dim i25 As Integer
        Dim i26 As Integer
        Dim i27 As Integer
        Dim i28 As Integer
        Dim i29 As Integer
        Dim i30 As Integer
        Dim i31 As Integer
        Dim i32 As Integer
        Dim i33 As Integer
        Dim i34 As Integer
        Dim i35 As Integer
        Dim i36 As Integer
        Dim i37 As Integer
        Dim i38 As Integer
        Dim i39 As Integer
        Dim i40 As Integer
        Dim i41 As Integer
        Dim i42 As Integer
        Dim i43 As Integer
        Dim i44 As Integer
        Dim i45 As Integer
        Dim i46 As Integer
        Dim i47 As Integer
        Dim i48 As Integer
        Dim i49 As Integer
        Dim i50 As Integer

        ' The outer Try covers building the file path and loading the document. A failure here is
        ' the only kind that reaches the user as a message; failures while filling slots are
        ' caught by the inner Try and stay silent.
        Try
            ' The file is found beside the executable, whatever directory the program is started
            ' from.
            Dim xmlhj As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & "\自定义\ZDY.xml"
            ' xmlsz stays 0 throughout, so slot n reads ChildNodes(n - 1). Changing it shifts all
            ' fifty slots together: a value of 1 would make slot 1 read the second entry and slot
            ' 50 read the fifty-first.
            Dim xmlsz As Integer = 0
            ' Example of the path built above: an executable in D:\App\ gives a BaseDirectory of
            ' "D:\App\", which TrimEnd cuts to "D:\App" before "\自定义\ZDY.xml" is added, so the
            ' result has one separator: D:\App\自定义\ZDY.xml.
            Dim xmlDoc As New Xml.XmlDocument 'XML文档
            ' XmlDocument reads the whole file into memory at once. Load throws when the file is
            ' missing or is not well-formed XML, and that exception goes to the outer Catch and
            ' its message.
            xmlDoc.Load(xmlhj) '载入
            ' The root's child nodes, in document order, are the slot entries. Each entry is read
            ' by position only: child 0 must convert to the slot number, child 1 is the path and
            ' child 2 is the name, whatever their element names are.
            Dim xmlRoot As System.Xml.XmlElement = xmlDoc.DocumentElement

            ' Inner Try around all fifty slots. Any exception not caught inside a slot jumps past
            ' every later slot to the empty Catch, so earlier slots stay filled and later ones are
            ' left as they were. Example: a root with 12 entries fills slots 1 to 12, then
            ' ChildNodes(12) returns Nothing for slot 13, the next member access throws, and slots
            ' 13 to 50 are skipped.
            Try
                ' The first child's text, with a line break appended, is converted to Integer and
                ' added to i, which is 0. A first child reading 1 gives i = 1; text that cannot be
                ' converted throws here and ends loading through the inner Catch.
                i += xmlRoot.ChildNodes(xmlsz).ChildNodes(0).InnerText + vbCrLf
                ' Only an entry numbered exactly 1 fills slot 1. Any other number skips the slot
                ' completely: its button keeps its earlier caption and opacity, its image keeps
                ' its source, and ZDYap1 keeps its old value.
                If i = 1 Then
                    ' ZDY_gx starts empty, so this yields the path text followed by one CR-LF
                    ' pair.
                    ZDY_gx = ZDY_gx + xmlRoot.ChildNodes(xmlsz).ChildNodes(1).InnerText + vbCrLf
                    ' The entry must have a third child; with only two, ChildNodes(2) returns
                    ' Nothing, reading InnerText throws, and loading stops for this slot and all
                    ' after it.
                    ZDY_zm = ZDY_zm + xmlRoot.ChildNodes(xmlsz).ChildNodes(2).InnerText + vbCrLf
                    ' Replace removes every CR-LF pair, the appended one and any inside the text.
                    ' "C:\Tools\a.exe" plus the break returns to "C:\Tools\a.exe"; a lone line
                    ' feed is not a CR-LF pair and stays in the value.
                    ZDYap1 = Replace(ZDY_gx, vbCrLf, "")
                    ' ZDYap1 and ZDYmz1 are not declared in this method, so the cleaned path and
                    ' name remain available after the handler returns and are replaced on the next
                    ' Loaded.
                    ZDYmz1 = Replace(ZDY_zm, vbCrLf, "")
                    ' Emptiness is tested after stripping. An empty path element takes the dimming
                    ' branch, while a path of a single space passes this test and is handled as a
                    ' real path.
                    If ZDYap1 <> "" Then
                        ' This Try covers the text boxes, the caption and the first GetIcon call.
                        ' An exception from any of them, not only from GetIcon, switches to the
                        ' fallback in the Catch.
                        Try
                            ' The path goes into TB_ZL1 before the caption is chosen because the
                            ' caption fallback below reads it back from the text box, not from
                            ' ZDYap1.
                            TB_ZL1.Text = ZDYap1
                            ' TB_ZM1 is written only on this branch; an entry with an empty path
                            ' never changes it.
                            TB_ZM1.Text = ZDYmz1
                            ' A non-empty name always wins over anything derived from the path,
                            ' both here and in the fallback.
                            If ZDYmz1 <> "" Then
                                BT_Z1.Content = ZDYmz1
                            Else
                                ' GetFileName can throw for a string it cannot treat as a path;
                                ' this inner Catch turns that into the full text, so the caption
                                ' is always assigned on this branch.
                                Try
                                    ' GetFileName only splits the string at the last directory
                                    ' separator and does not check that the file exists. Example:
                                    ' "C:\Games\run.exe" gives "run.exe"; "D:\Data\" ends in a
                                    ' separator, gives "", and the whole path is shown instead.
                                    If Path.GetFileName(TB_ZL1.Text) <> "" Then
                                        BT_Z1.Content = Path.GetFileName(TB_ZL1.Text)
                                    Else
                                        ' Reached when the path ends with a separator, as in
                                        ' "D:\Data\", or holds no file-name part at all.
                                        BT_Z1.Content = TB_ZL1.Text
                                    End If
                                Catch ex As Exception
                                    ' Full path as the caption when GetFileName threw.
                                    BT_Z1.Content = TB_ZL1.Text
                                End Try

                            End If

                            ' GetIcon runs last in the Try, after both text boxes and the caption
                            ' are set. If it throws, those values stay and the fallback may
                            ' overwrite them; IM_ZDY1.Source is assigned only when GetIcon
                            ' returns.
                            IM_ZDY1.Source = GetIcon(ZDYap1)
                        Catch ex As Exception
                            ' Fallback for slot 1. Its Catch is empty, so if any step here throws,
                            ' the slot keeps what the first attempt left, and the image keeps its
                            ' earlier source.
                            Try
                                ' ZDYap1 here is still the path read from the file, the same
                                ' string TB_ZL1 holds at this point.
                                ZDY_ZDYap = ZDYap1
                                ' ZDY_ZDYZ1 is read only after this call returns, and whatever
                                ' value it then holds is used. If ZDY_LZ throws, control goes
                                ' straight to the empty Catch before any control or field of slot
                                ' 1 changes.
                                ZDY_LZ()
                                ' The fallback path is the executable's folder joined to ZDY_ZDYZ1
                                ' by plain concatenation, with no separator added. For a usable
                                ' path, ZDY_ZDYZ1 therefore has to begin with "\". Example:
                                ' "D:\App" & "\Tools\app.exe" gives "D:\App\Tools\app.exe", but
                                ' "Tools\app.exe" would give "D:\AppTools\app.exe".
                                IM_ZDY1.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Built with the same expression as the GetIcon argument just
                                ' above, so the stored path and the path that produced the icon
                                ' are the same string.
                                ZDYap1_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' From here TB_ZL1 shows the rebuilt path, not the text from the
                                ' file, while ZDYap1 still holds the file text until the last step
                                ' of this block.
                                TB_ZL1.Text = ZDYap1_2
                                ' The name from the file still takes priority over the rebuilt
                                ' path for the caption.
                                If ZDYmz1 <> "" Then
                                    BT_Z1.Content = ZDYmz1
                                Else
                                    Try
                                        ' Caption from the rebuilt path, e.g. "run.exe" when
                                        ' ZDYap1_2 ends in "\run.exe".
                                        If Path.GetFileName(ZDYap1_2) <> "" Then
                                            BT_Z1.Content = Path.GetFileName(ZDYap1_2)
                                        Else
                                            ' Full rebuilt path as the caption when it has no
                                            ' file-name part.
                                            BT_Z1.Content = ZDYap1_2
                                        End If
                                    Catch ex7 As Exception
                                        ' Full rebuilt path as the caption when GetFileName threw.
                                        BT_Z1.Content = ZDYap1_2
                                    End Try

                                End If

                                ' ZDYap1 is replaced only here, after every fallback step
                                ' succeeded; from then on ZDYap1 and ZDYap1_2 hold the same value.
                                ZDYap1 = ZDYap1_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path: the caption is cleared. TB_ZL1, TB_ZM1 and IM_ZDY1 are not
                        ' touched on this branch, so they keep any earlier content.
                        BT_Z1.Content = ""
                        ' 0.2 fades the button to a fifth of full opacity. Nothing in this method
                        ' sets it back, and IsEnabled is not changed, so the button is only faded
                        ' here.
                        BT_Z1.Opacity = 0.2
                    End If
                End If

                ' Slot 2 takes the root's second child, ChildNodes(xmlsz + 1), which is index 1
                ' with xmlsz at 0. Its first child must convert to 2: text "2" gives i2 = 0 + 2 =
                ' 2, while "7" skips the slot.
                i2 += xmlRoot.ChildNodes(xmlsz + 1).ChildNodes(0).InnerText + vbCrLf
                ' A skipped slot 2 is left exactly as it was, with no caption change, no dimming
                ' and no new icon.
                If i2 = 2 Then
                    ZDY_gx2 = ZDY_gx2 + xmlRoot.ChildNodes(xmlsz + 1).ChildNodes(1).InnerText + vbCrLf
                    ' An entry with fewer than three children makes ChildNodes(2) return Nothing
                    ' here, and the resulting exception stops loading for slots 2 to 50.
                    ZDY_zm2 = ZDY_zm2 + xmlRoot.ChildNodes(xmlsz + 1).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap2 and ZDYmz2 persist after the handler returns; the local accumulators
                    ' ZDY_gx2 and ZDY_zm2 are discarded.
                    ZDYap2 = Replace(ZDY_gx2, vbCrLf, "")
                    ZDYmz2 = Replace(ZDY_zm2, vbCrLf, "")
                    ' Example: an entry whose path element is empty but whose name is "Editor"
                    ' still takes the dimming branch, so the name is not shown.
                    If ZDYap2 <> "" Then
                        Try
                            ' The caption fallback below reads the path back from TB_ZL2, so
                            ' TB_ZL2 has to be written first.
                            TB_ZL2.Text = ZDYap2
                            TB_ZM2.Text = ZDYmz2
                            If ZDYmz2 <> "" Then
                                BT_Z2.Content = ZDYmz2
                            Else
                                Try
                                    ' Example: TB_ZL2 holding "E:\Music\player.exe" gives the
                                    ' caption "player.exe".
                                    If Path.GetFileName(TB_ZL2.Text) <> "" Then
                                        BT_Z2.Content = Path.GetFileName(TB_ZL2.Text)
                                    Else
                                        BT_Z2.Content = TB_ZL2.Text
                                    End If
                                Catch ex As Exception
                                    ' If GetFileName throws, the whole text of TB_ZL2 becomes the
                                    ' caption.
                                    BT_Z2.Content = TB_ZL2.Text
                                End Try

                            End If

                            ' GetIcon runs after the caption is set, so a throw here leaves that
                            ' caption in place and hands over to the fallback, which may replace
                            ' it.
                            IM_ZDY2.Source = GetIcon(ZDYap2)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap2
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap2
                                ' If ZDY_LZ throws, the empty Catch is reached at once, so TB_ZL2,
                                ' the caption and ZDYap2 all keep their first-attempt values.
                                ZDY_LZ()
                                ' The icon is fetched for the rebuilt path before any control is
                                ' updated, so a failure here leaves TB_ZL2 still showing the path
                                ' from the file.
                                IM_ZDY2.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap2_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL2 now shows the rebuilt path instead of the file's text.
                                TB_ZL2.Text = ZDYap2_2
                                If ZDYmz2 <> "" Then
                                    BT_Z2.Content = ZDYmz2
                                Else
                                    Try
                                        ' Caption taken from the rebuilt path when no name was
                                        ' stored.
                                        If Path.GetFileName(ZDYap2_2) <> "" Then
                                            BT_Z2.Content = Path.GetFileName(ZDYap2_2)
                                        Else
                                            BT_Z2.Content = ZDYap2_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z2.Content = ZDYap2_2
                                    End Try

                                End If

                                ' ZDYap2 takes the rebuilt path only when every step above
                                ' succeeded, after which ZDYap2 and ZDYap2_2 are equal.
                                ZDYap2 = ZDYap2_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 2: caption cleared; the text boxes and image keep
                        ' any earlier content.
                        BT_Z2.Content = ""
                        ' Faded to 0.2 opacity; nothing in this method restores it.
                        BT_Z2.Opacity = 0.2
                    End If

                End If

                ' Slot 3 reads index 2 of the root's children. An XML comment placed earlier among
                ' those children also counts as a node and would push this entry to index 3, so
                ' slots depend on node positions, not on element names.
                i3 += xmlRoot.ChildNodes(xmlsz + 2).ChildNodes(0).InnerText + vbCrLf
                ' Only the exact value 3 loads slot 3. A third entry numbered 30 leaves slot 3
                ' unchanged and is never read by any other slot, since each slot looks at one
                ' fixed index.
                If i3 = 3 Then
                    ZDY_gx3 = ZDY_gx3 + xmlRoot.ChildNodes(xmlsz + 2).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm3 = ZDY_zm3 + xmlRoot.ChildNodes(xmlsz + 2).ChildNodes(2).InnerText + vbCrLf
                    ' Example: a path element holding "C:\a.exe" becomes "C:\a.exe" plus CR-LF in
                    ' the accumulator, and this Replace returns it to "C:\a.exe".
                    ZDYap3 = Replace(ZDY_gx3, vbCrLf, "")
                    ZDYmz3 = Replace(ZDY_zm3, vbCrLf, "")
                    ' A path of only spaces passes this test and is treated as a real path; only
                    ' an empty string dims the button.
                    If ZDYap3 <> "" Then
                        Try
                            TB_ZL3.Text = ZDYap3
                            ' The name text box gets the name even when it is empty, so an entry
                            ' with no name clears TB_ZM3.
                            TB_ZM3.Text = ZDYmz3
                            If ZDYmz3 <> "" Then
                                BT_Z3.Content = ZDYmz3
                            Else
                                Try
                                    ' GetFileName does not check that the file exists, so a path
                                    ' to a missing file still yields a caption.
                                    If Path.GetFileName(TB_ZL3.Text) <> "" Then
                                        BT_Z3.Content = Path.GetFileName(TB_ZL3.Text)
                                    Else
                                        BT_Z3.Content = TB_ZL3.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z3.Content = TB_ZL3.Text
                                End Try

                            End If

                            ' The same ZDYap3 string that went into TB_ZL3 is passed to GetIcon.
                            IM_ZDY3.Source = GetIcon(ZDYap3)
                        Catch ex As Exception
                            Try
                                ' ZDYap3 at this point is still the path read from the file,
                                ' unchanged by the first attempt.
                                ZDY_ZDYap = ZDYap3
                                ZDY_LZ()
                                ' The icon for the rebuilt path is fetched before TB_ZL3 is
                                ' changed, so if this throws, the text box still shows the file's
                                ' path.
                                IM_ZDY3.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap3_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL3.Text = ZDYap3_2
                                If ZDYmz3 <> "" Then
                                    BT_Z3.Content = ZDYmz3
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap3_2) <> "" Then
                                            BT_Z3.Content = Path.GetFileName(ZDYap3_2)
                                        Else
                                            BT_Z3.Content = ZDYap3_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z3.Content = ZDYap3_2
                                    End Try

                                End If

                                ' If anything earlier in the fallback threw, this line is skipped
                                ' and ZDYap3 keeps the path from the file.
                                ZDYap3 = ZDYap3_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 3: caption cleared, other controls untouched.
                        BT_Z3.Content = ""
                        ' The button is faded to 0.2 opacity only; this method does not change
                        ' IsEnabled.
                        BT_Z3.Opacity = 0.2
                    End If

                End If

                ' Slot 4 reads ChildNodes(3) and expects 4. If the root has only three children,
                ' this index returns Nothing, the .ChildNodes call on it throws, and the inner
                ' Catch ends loading with slots 1 to 3 filled.
                i4 += xmlRoot.ChildNodes(xmlsz + 3).ChildNodes(0).InnerText + vbCrLf
                ' A mismatch here skips only slot 4; slot 5 still reads its own fixed index next.
                If i4 = 4 Then
                    ZDY_gx4 = ZDY_gx4 + xmlRoot.ChildNodes(xmlsz + 3).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm4 = ZDY_zm4 + xmlRoot.ChildNodes(xmlsz + 3).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap4 holds the stripped path for use after the handler ends; ZDY_gx4 is
                    ' local and discarded.
                    ZDYap4 = Replace(ZDY_gx4, vbCrLf, "")
                    ZDYmz4 = Replace(ZDY_zm4, vbCrLf, "")
                    ' The dimming branch is chosen by the path alone; a stored name does not keep
                    ' the slot active.
                    If ZDYap4 <> "" Then
                        Try
                            TB_ZL4.Text = ZDYap4
                            TB_ZM4.Text = ZDYmz4
                            ' A non-empty name from the third child wins over anything derived
                            ' from the path.
                            If ZDYmz4 <> "" Then
                                BT_Z4.Content = ZDYmz4
                            Else
                                Try
                                    ' If GetFileName throws for a string it cannot treat as a
                                    ' path, the Catch shows the whole TB_ZL4 text, so the caption
                                    ' is never left unset in this branch.
                                    If Path.GetFileName(TB_ZL4.Text) <> "" Then
                                        BT_Z4.Content = Path.GetFileName(TB_ZL4.Text)
                                    Else
                                        BT_Z4.Content = TB_ZL4.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z4.Content = TB_ZL4.Text
                                End Try

                            End If

                            ' An exception from GetIcon here also covers any failure in the text
                            ' box or caption steps above, all of which lead to the same fallback.
                            IM_ZDY4.Source = GetIcon(ZDYap4)
                        Catch ex As Exception
                            Try
                                ' The path handed over is the one from the file; TB_ZL4 holds the
                                ' same string at this point.
                                ZDY_ZDYap = ZDYap4
                                ZDY_LZ()
                                IM_ZDY4.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above, so the stored
                                ' path matches the one that produced the icon.
                                ZDYap4_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL4.Text = ZDYap4_2
                                If ZDYmz4 <> "" Then
                                    BT_Z4.Content = ZDYmz4
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap4_2) <> "" Then
                                            BT_Z4.Content = Path.GetFileName(ZDYap4_2)
                                        Else
                                            BT_Z4.Content = ZDYap4_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z4.Content = ZDYap4_2
                                    End Try

                                End If

                                ' Reached only after the icon, text box and caption steps all
                                ' succeeded; ZDYap4 then equals ZDYap4_2.
                                ZDYap4 = ZDYap4_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 4: caption cleared; TB_ZL4 and TB_ZM4 keep any
                        ' earlier text.
                        BT_Z4.Content = ""
                        BT_Z4.Opacity = 0.2
                    End If

                End If

                ' Slot 5 converts the text of ChildNodes(4).ChildNodes(0). Text that cannot become
                ' an Integer, such as "five", throws here, and the inner Catch then skips slots 5
                ' to 50.
                i5 += xmlRoot.ChildNodes(xmlsz + 4).ChildNodes(0).InnerText + vbCrLf
                If i5 = 5 Then
                    ' InnerText joins the text of the whole second child, including any nested
                    ' elements, so child elements inside the path element merge into one string.
                    ZDY_gx5 = ZDY_gx5 + xmlRoot.ChildNodes(xmlsz + 4).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm5 = ZDY_zm5 + xmlRoot.ChildNodes(xmlsz + 4).ChildNodes(2).InnerText + vbCrLf
                    ZDYap5 = Replace(ZDY_gx5, vbCrLf, "")
                    ZDYmz5 = Replace(ZDY_zm5, vbCrLf, "")
                    ' Non-empty path: fill the slot; empty: dim it below.
                    If ZDYap5 <> "" Then
                        Try
                            TB_ZL5.Text = ZDYap5
                            TB_ZM5.Text = ZDYmz5
                            If ZDYmz5 <> "" Then
                                BT_Z5.Content = ZDYmz5
                            Else
                                Try
                                    ' Example: "D:\Tools\" ends in a separator, so GetFileName
                                    ' returns "" and the else branch shows the whole path.
                                    If Path.GetFileName(TB_ZL5.Text) <> "" Then
                                        BT_Z5.Content = Path.GetFileName(TB_ZL5.Text)
                                    Else
                                        BT_Z5.Content = TB_ZL5.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z5.Content = TB_ZL5.Text
                                End Try

                            End If

                            ' IM_ZDY5.Source changes only if GetIcon returns; a throw leaves the
                            ' earlier image in place until the fallback succeeds.
                            IM_ZDY5.Source = GetIcon(ZDYap5)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap5
                                ' ZDY_ZDYZ1 is read only after this returns, and whatever it then
                                ' holds is what gets joined to the executable's folder.
                                ZDY_LZ()
                                IM_ZDY5.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap5_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL5 switches from the file's path to the rebuilt one here.
                                TB_ZL5.Text = ZDYap5_2
                                If ZDYmz5 <> "" Then
                                    BT_Z5.Content = ZDYmz5
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap5_2) <> "" Then
                                            BT_Z5.Content = Path.GetFileName(ZDYap5_2)
                                        Else
                                            BT_Z5.Content = ZDYap5_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z5.Content = ZDYap5_2
                                    End Try

                                End If

                                ' ZDYap5 is replaced last, so it changes only if the whole
                                ' fallback succeeded.
                                ZDYap5 = ZDYap5_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 5: caption cleared and button faded.
                        BT_Z5.Content = ""
                        BT_Z5.Opacity = 0.2
                    End If

                End If

                ' Slot 6 reads index 5 and expects 6. Because every slot checks a fixed position
                ' against a fixed number, reordering entries in the file requires renumbering them
                ' too, or the moved entries are skipped.
                i6 += xmlRoot.ChildNodes(xmlsz + 5).ChildNodes(0).InnerText + vbCrLf
                If i6 = 6 Then
                    ZDY_gx6 = ZDY_gx6 + xmlRoot.ChildNodes(xmlsz + 5).ChildNodes(1).InnerText + vbCrLf
                    ' The name is the entry's third child; an entry with only two children throws
                    ' here and stops loading for slots 6 to 50.
                    ZDY_zm6 = ZDY_zm6 + xmlRoot.ChildNodes(xmlsz + 5).ChildNodes(2).InnerText + vbCrLf
                    ZDYap6 = Replace(ZDY_gx6, vbCrLf, "")
                    ZDYmz6 = Replace(ZDY_zm6, vbCrLf, "")
                    ' Tested after CR-LF pairs are removed, so the check sees the same string that
                    ' goes into the text box.
                    If ZDYap6 <> "" Then
                        Try
                            TB_ZL6.Text = ZDYap6
                            TB_ZM6.Text = ZDYmz6
                            ' Stored name first; path-derived caption only when the name is empty.
                            If ZDYmz6 <> "" Then
                                BT_Z6.Content = ZDYmz6
                            Else
                                Try
                                    ' Example: "\\server\share\app.exe" gives "app.exe" as the
                                    ' caption.
                                    If Path.GetFileName(TB_ZL6.Text) <> "" Then
                                        BT_Z6.Content = Path.GetFileName(TB_ZL6.Text)
                                    Else
                                        BT_Z6.Content = TB_ZL6.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z6.Content = TB_ZL6.Text
                                End Try

                            End If

                            ' Any exception in this Try, including from the text box assignments,
                            ' sends slot 6 to the fallback.
                            IM_ZDY6.Source = GetIcon(ZDYap6)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap6
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap6
                                ' If this throws, slot 6 keeps the first attempt's text box and
                                ' caption values.
                                ZDY_LZ()
                                IM_ZDY6.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap6_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL6 now holds the rebuilt path.
                                TB_ZL6.Text = ZDYap6_2
                                If ZDYmz6 <> "" Then
                                    BT_Z6.Content = ZDYmz6
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap6_2) <> "" Then
                                            BT_Z6.Content = Path.GetFileName(ZDYap6_2)
                                        Else
                                            BT_Z6.Content = ZDYap6_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z6.Content = ZDYap6_2
                                    End Try

                                End If

                                ' ZDYap6 becomes the rebuilt path only after all fallback steps
                                ' succeeded.
                                ZDYap6 = ZDYap6_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 6: caption cleared; the image is not touched on this
                        ' branch.
                        BT_Z6.Content = ""
                        BT_Z6.Opacity = 0.2
                    End If

                End If

                ' Slot 7 reads ChildNodes(6); a first child of "7" gives i7 = 0 + 7 = 7 and the
                ' slot loads.
                i7 += xmlRoot.ChildNodes(xmlsz + 6).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 7 keeps its caption, opacity, image and ZDYap7 from before.
                If i7 = 7 Then
                    ZDY_gx7 = ZDY_gx7 + xmlRoot.ChildNodes(xmlsz + 6).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm7 = ZDY_zm7 + xmlRoot.ChildNodes(xmlsz + 6).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap7 and ZDYmz7 persist after the handler returns and are replaced on the
                    ' next Loaded.
                    ZDYap7 = Replace(ZDY_gx7, vbCrLf, "")
                    ZDYmz7 = Replace(ZDY_zm7, vbCrLf, "")
                    If ZDYap7 <> "" Then
                        Try
                            ' TB_ZL7 and TB_ZM7 are written only when the path is not empty.
                            TB_ZL7.Text = ZDYap7
                            TB_ZM7.Text = ZDYmz7
                            If ZDYmz7 <> "" Then
                                BT_Z7.Content = ZDYmz7
                            Else
                                Try
                                    ' If GetFileName rejects the text with an exception, the Catch
                                    ' shows the whole path.
                                    If Path.GetFileName(TB_ZL7.Text) <> "" Then
                                        BT_Z7.Content = Path.GetFileName(TB_ZL7.Text)
                                    Else
                                        BT_Z7.Content = TB_ZL7.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z7.Content = TB_ZL7.Text
                                End Try

                            End If

                            ' The icon comes last in the first attempt, after both text boxes and
                            ' the caption.
                            IM_ZDY7.Source = GetIcon(ZDYap7)
                        Catch ex As Exception
                            Try
                                ' The path passed on is the one from the file, not anything the
                                ' first attempt changed.
                                ZDY_ZDYap = ZDYap7
                                ZDY_LZ()
                                IM_ZDY7.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Example: a folder of D:\App with ZDY_ZDYZ1 of "\bin\tool.exe"
                                ' gives ZDYap7_2 = "D:\App\bin\tool.exe".
                                ZDYap7_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL7.Text = ZDYap7_2
                                If ZDYmz7 <> "" Then
                                    BT_Z7.Content = ZDYmz7
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap7_2) <> "" Then
                                            BT_Z7.Content = Path.GetFileName(ZDYap7_2)
                                        Else
                                            BT_Z7.Content = ZDYap7_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z7.Content = ZDYap7_2
                                    End Try

                                End If

                                ' Reached only if the fallback icon, text box and caption steps
                                ' all succeeded.
                                ZDYap7 = ZDYap7_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 7: the caption is cleared; text boxes and image keep
                        ' earlier content.
                        BT_Z7.Content = ""
                        BT_Z7.Opacity = 0.2
                    End If

                End If

                ' Slot 8: ChildNodes(7), expected number 8. A root with 7 children ends loading
                ' here, leaving slots 1 to 7 filled.
                i8 += xmlRoot.ChildNodes(xmlsz + 7).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 8 loads slot 8; any other number leaves it as it was.
                If i8 = 8 Then
                    ZDY_gx8 = ZDY_gx8 + xmlRoot.ChildNodes(xmlsz + 7).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm8 = ZDY_zm8 + xmlRoot.ChildNodes(xmlsz + 7).ChildNodes(2).InnerText + vbCrLf
                    ' Only CR-LF pairs are removed; a lone carriage return or line feed stays in
                    ' ZDYap8.
                    ZDYap8 = Replace(ZDY_gx8, vbCrLf, "")
                    ZDYmz8 = Replace(ZDY_zm8, vbCrLf, "")
                    ' An empty path after stripping sends slot 8 to the dimming branch.
                    If ZDYap8 <> "" Then
                        Try
                            TB_ZL8.Text = ZDYap8
                            TB_ZM8.Text = ZDYmz8
                            If ZDYmz8 <> "" Then
                                ' A non-empty name is shown as is, with no trimming.
                                BT_Z8.Content = ZDYmz8
                            Else
                                Try
                                    ' Caption from the path's last segment when no name was
                                    ' stored.
                                    If Path.GetFileName(TB_ZL8.Text) <> "" Then
                                        BT_Z8.Content = Path.GetFileName(TB_ZL8.Text)
                                    Else
                                        BT_Z8.Content = TB_ZL8.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z8.Content = TB_ZL8.Text
                                End Try

                            End If

                            ' GetIcon is given the cleaned path; if it throws, the caption already
                            ' set stays unless the fallback replaces it.
                            IM_ZDY8.Source = GetIcon(ZDYap8)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap8
                                ' A throw from ZDY_LZ leaves slot 8 exactly as the first attempt
                                ' left it.
                                ZDY_LZ()
                                IM_ZDY8.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap8_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL8 shows the rebuilt path from here on.
                                TB_ZL8.Text = ZDYap8_2
                                If ZDYmz8 <> "" Then
                                    BT_Z8.Content = ZDYmz8
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap8_2) <> "" Then
                                            BT_Z8.Content = Path.GetFileName(ZDYap8_2)
                                        Else
                                            BT_Z8.Content = ZDYap8_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z8.Content = ZDYap8_2
                                    End Try

                                End If

                                ' ZDYap8 and ZDYap8_2 match after this assignment.
                                ZDYap8 = ZDYap8_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 8: caption cleared.
                        BT_Z8.Content = ""
                        ' Faded to 0.2; not restored anywhere in this method.
                        BT_Z8.Opacity = 0.2
                    End If

                End If

                ' Slot 9 reads index 8 and expects 9. Slots are processed strictly in order, so an
                ' exception in slot 8 would already have skipped this one even with a valid entry.
                i9 += xmlRoot.ChildNodes(xmlsz + 8).ChildNodes(0).InnerText + vbCrLf
                ' A mismatch skips slot 9 only; loading continues with slot 10.
                If i9 = 9 Then
                    ' The path comes from the second child's InnerText, including the text of any
                    ' nested elements.
                    ZDY_gx9 = ZDY_gx9 + xmlRoot.ChildNodes(xmlsz + 8).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm9 = ZDY_zm9 + xmlRoot.ChildNodes(xmlsz + 8).ChildNodes(2).InnerText + vbCrLf
                    ZDYap9 = Replace(ZDY_gx9, vbCrLf, "")
                    ZDYmz9 = Replace(ZDY_zm9, vbCrLf, "")
                    ' A path of spaces counts as non-empty and is loaded.
                    If ZDYap9 <> "" Then
                        Try
                            TB_ZL9.Text = ZDYap9
                            TB_ZM9.Text = ZDYmz9
                            ' Name wins over the path for the caption.
                            If ZDYmz9 <> "" Then
                                BT_Z9.Content = ZDYmz9
                            Else
                                Try
                                    ' Example: "C:\Program Files\Viewer\view.exe" gives
                                    ' "view.exe".
                                    If Path.GetFileName(TB_ZL9.Text) <> "" Then
                                        BT_Z9.Content = Path.GetFileName(TB_ZL9.Text)
                                    Else
                                        BT_Z9.Content = TB_ZL9.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z9.Content = TB_ZL9.Text
                                End Try

                            End If

                            ' IM_ZDY9 changes only if this call returns.
                            IM_ZDY9.Source = GetIcon(ZDYap9)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap9
                                ' ZDY_ZDYZ1 is read only after this returns.
                                ZDY_LZ()
                                ' The fallback icon is fetched before TB_ZL9 changes, so a failure
                                ' here leaves the file's path visible.
                                IM_ZDY9.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap9_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL9.Text = ZDYap9_2
                                If ZDYmz9 <> "" Then
                                    BT_Z9.Content = ZDYmz9
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap9_2) <> "" Then
                                            BT_Z9.Content = Path.GetFileName(ZDYap9_2)
                                        Else
                                            BT_Z9.Content = ZDYap9_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z9.Content = ZDYap9_2
                                    End Try

                                End If

                                ' ZDYap9 is replaced only after a fully successful fallback.
                                ZDYap9 = ZDYap9_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 9: caption cleared, image untouched.
                        BT_Z9.Content = ""
                        BT_Z9.Opacity = 0.2
                    End If

                End If

                ' Slot 10 reads ChildNodes(9); its first child must convert to 10, so "10" loads
                ' the slot and "01" also converts to 1 and does not.
                i10 += xmlRoot.ChildNodes(xmlsz + 9).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 10 unchanged.
                If i10 = 10 Then
                    ZDY_gx10 = ZDY_gx10 + xmlRoot.ChildNodes(xmlsz + 9).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm10 = ZDY_zm10 + xmlRoot.ChildNodes(xmlsz + 9).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap10 holds the cleaned path after the handler ends.
                    ZDYap10 = Replace(ZDY_gx10, vbCrLf, "")
                    ZDYmz10 = Replace(ZDY_zm10, vbCrLf, "")
                    If ZDYap10 <> "" Then
                        Try
                            ' TB_ZL10 is written before the caption is chosen, since the caption
                            ' fallback reads it.
                            TB_ZL10.Text = ZDYap10
                            TB_ZM10.Text = ZDYmz10
                            If ZDYmz10 <> "" Then
                                BT_Z10.Content = ZDYmz10
                            Else
                                Try
                                    ' Caption from TB_ZL10's last segment when the name is empty.
                                    If Path.GetFileName(TB_ZL10.Text) <> "" Then
                                        BT_Z10.Content = Path.GetFileName(TB_ZL10.Text)
                                    Else
                                        BT_Z10.Content = TB_ZL10.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z10.Content = TB_ZL10.Text
                                End Try

                            End If

                            ' A throw here, or in any step above within this Try, starts the
                            ' fallback for slot 10.
                            IM_ZDY10.Source = GetIcon(ZDYap10)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap10
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap10
                                ' If ZDY_LZ throws, slot 10 keeps its first-attempt values.
                                ZDY_LZ()
                                IM_ZDY10.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap10_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL10 now shows the rebuilt path.
                                TB_ZL10.Text = ZDYap10_2
                                If ZDYmz10 <> "" Then
                                    BT_Z10.Content = ZDYmz10
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap10_2) <> "" Then
                                            BT_Z10.Content = Path.GetFileName(ZDYap10_2)
                                        Else
                                            BT_Z10.Content = ZDYap10_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z10.Content = ZDYap10_2
                                    End Try

                                End If

                                ' ZDYap10 takes the rebuilt path only after every fallback step
                                ' succeeded.
                                ZDYap10 = ZDYap10_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 10: the caption is cleared and the button faded.
                        BT_Z10.Content = ""
                        BT_Z10.Opacity = 0.2
                    End If

                End If

                ' Slot 11: ChildNodes(10), expected number 11. Non-numeric text here throws and
                ' stops loading for slots 11 to 50.
                i11 += xmlRoot.ChildNodes(xmlsz + 10).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 11 is skipped, and its button keeps whatever caption it had.
                If i11 = 11 Then
                    ZDY_gx11 = ZDY_gx11 + xmlRoot.ChildNodes(xmlsz + 10).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm11 = ZDY_zm11 + xmlRoot.ChildNodes(xmlsz + 10).ChildNodes(2).InnerText + vbCrLf
                    ' The appended CR-LF pair is removed here along with any others in the text.
                    ZDYap11 = Replace(ZDY_gx11, vbCrLf, "")
                    ZDYmz11 = Replace(ZDY_zm11, vbCrLf, "")
                    ' An empty path dims the button rather than filling the slot.
                    If ZDYap11 <> "" Then
                        Try
                            TB_ZL11.Text = ZDYap11
                            TB_ZM11.Text = ZDYmz11
                            ' Name from the third child first.
                            If ZDYmz11 <> "" Then
                                BT_Z11.Content = ZDYmz11
                            Else
                                Try
                                    ' A path ending in a separator yields "" here, so the full
                                    ' path becomes the caption.
                                    If Path.GetFileName(TB_ZL11.Text) <> "" Then
                                        BT_Z11.Content = Path.GetFileName(TB_ZL11.Text)
                                    Else
                                        BT_Z11.Content = TB_ZL11.Text
                                    End If
                                Catch ex As Exception
                                    ' GetFileName threw: the full text of TB_ZL11 becomes the
                                    ' caption.
                                    BT_Z11.Content = TB_ZL11.Text
                                End Try

                            End If

                            ' Icon requested for the file's own path first.
                            IM_ZDY11.Source = GetIcon(ZDYap11)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap11
                                ' ZDY_ZDYZ1 holds the value used for the rebuilt path once this
                                ' returns.
                                ZDY_LZ()
                                IM_ZDY11.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above.
                                ZDYap11_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL11.Text = ZDYap11_2
                                If ZDYmz11 <> "" Then
                                    BT_Z11.Content = ZDYmz11
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap11_2) <> "" Then
                                            BT_Z11.Content = Path.GetFileName(ZDYap11_2)
                                        Else
                                            BT_Z11.Content = ZDYap11_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z11.Content = ZDYap11_2
                                    End Try

                                End If

                                ' ZDYap11 matches ZDYap11_2 after this.
                                ZDYap11 = ZDYap11_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 11: caption cleared.
                        BT_Z11.Content = ""
                        BT_Z11.Opacity = 0.2
                    End If

                End If

                ' Slot 12 reads index 11 and expects 12. With an 11-entry file this index returns
                ' Nothing and loading stops with slots 1 to 11 filled.
                i12 += xmlRoot.ChildNodes(xmlsz + 11).ChildNodes(0).InnerText + vbCrLf
                ' Only the exact value 12 loads slot 12.
                If i12 = 12 Then
                    ZDY_gx12 = ZDY_gx12 + xmlRoot.ChildNodes(xmlsz + 11).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm12 = ZDY_zm12 + xmlRoot.ChildNodes(xmlsz + 11).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap12 and ZDYmz12 keep the cleaned values after the handler returns.
                    ZDYap12 = Replace(ZDY_gx12, vbCrLf, "")
                    ZDYmz12 = Replace(ZDY_zm12, vbCrLf, "")
                    If ZDYap12 <> "" Then
                        Try
                            ' The text boxes are filled only on this non-empty branch.
                            TB_ZL12.Text = ZDYap12
                            TB_ZM12.Text = ZDYmz12
                            If ZDYmz12 <> "" Then
                                BT_Z12.Content = ZDYmz12
                            Else
                                Try
                                    ' GetFileName does not touch the disk, so a missing file still
                                    ' gets a caption.
                                    If Path.GetFileName(TB_ZL12.Text) <> "" Then
                                        BT_Z12.Content = Path.GetFileName(TB_ZL12.Text)
                                    Else
                                        BT_Z12.Content = TB_ZL12.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z12.Content = TB_ZL12.Text
                                End Try

                            End If

                            ' If GetIcon throws, the caption chosen above stays until the fallback
                            ' overwrites it.
                            IM_ZDY12.Source = GetIcon(ZDYap12)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap12
                                ' A throw from ZDY_LZ sends slot 12 to the empty Catch with
                                ' nothing changed.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL12 is updated.
                                IM_ZDY12.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap12_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL12.Text = ZDYap12_2
                                If ZDYmz12 <> "" Then
                                    BT_Z12.Content = ZDYmz12
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap12_2) <> "" Then
                                            BT_Z12.Content = Path.GetFileName(ZDYap12_2)
                                        Else
                                            BT_Z12.Content = ZDYap12_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z12.Content = ZDYap12_2
                                    End Try

                                End If

                                ' ZDYap12 changes only if all fallback steps succeeded.
                                ZDYap12 = ZDYap12_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 12: caption cleared; TB_ZL12, TB_ZM12 and the image
                        ' keep earlier content.
                        BT_Z12.Content = ""
                        BT_Z12.Opacity = 0.2
                    End If

                End If

                ' Slot 13 reads ChildNodes(12); "13" gives i13 = 13 and loads the slot.
                i13 += xmlRoot.ChildNodes(xmlsz + 12).ChildNodes(0).InnerText + vbCrLf
                ' Any other number leaves slot 13 exactly as it was.
                If i13 = 13 Then
                    ZDY_gx13 = ZDY_gx13 + xmlRoot.ChildNodes(xmlsz + 12).ChildNodes(1).InnerText + vbCrLf
                    ' An entry missing its third child throws here and ends loading for slots 13
                    ' to 50.
                    ZDY_zm13 = ZDY_zm13 + xmlRoot.ChildNodes(xmlsz + 12).ChildNodes(2).InnerText + vbCrLf
                    ZDYap13 = Replace(ZDY_gx13, vbCrLf, "")
                    ZDYmz13 = Replace(ZDY_zm13, vbCrLf, "")
                    ' The emptiness test looks at the cleaned path only.
                    If ZDYap13 <> "" Then
                        Try
                            TB_ZL13.Text = ZDYap13
                            TB_ZM13.Text = ZDYmz13
                            ' A stored name is used as the caption without change.
                            If ZDYmz13 <> "" Then
                                BT_Z13.Content = ZDYmz13
                            Else
                                Try
                                    ' Example: "E:\bin\" gives "" from GetFileName, so the whole
                                    ' path is shown.
                                    If Path.GetFileName(TB_ZL13.Text) <> "" Then
                                        BT_Z13.Content = Path.GetFileName(TB_ZL13.Text)
                                    Else
                                        BT_Z13.Content = TB_ZL13.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z13.Content = TB_ZL13.Text
                                End Try

                            End If

                            ' IM_ZDY13.Source is set only when GetIcon returns.
                            IM_ZDY13.Source = GetIcon(ZDYap13)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap13
                                ' ZDY_ZDYZ1 is read only after this call returns.
                                ZDY_LZ()
                                IM_ZDY13.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap13_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL13 switches to the rebuilt path.
                                TB_ZL13.Text = ZDYap13_2
                                If ZDYmz13 <> "" Then
                                    BT_Z13.Content = ZDYmz13
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap13_2) <> "" Then
                                            BT_Z13.Content = Path.GetFileName(ZDYap13_2)
                                        Else
                                            BT_Z13.Content = ZDYap13_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z13.Content = ZDYap13_2
                                    End Try

                                End If

                                ' ZDYap13 is replaced only after the fallback completed.
                                ZDYap13 = ZDYap13_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 13: caption cleared.
                        BT_Z13.Content = ""
                        ' Faded to 0.2 opacity; IsEnabled is not changed here.
                        BT_Z13.Opacity = 0.2
                    End If

                End If

                ' Slot 14 reads index 13 and expects 14; entries must stay in numeric order for
                ' each to reach its slot.
                i14 += xmlRoot.ChildNodes(xmlsz + 13).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 14 is not touched at all.
                If i14 = 14 Then
                    ZDY_gx14 = ZDY_gx14 + xmlRoot.ChildNodes(xmlsz + 13).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm14 = ZDY_zm14 + xmlRoot.ChildNodes(xmlsz + 13).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap14 keeps the cleaned path after the handler returns.
                    ZDYap14 = Replace(ZDY_gx14, vbCrLf, "")
                    ZDYmz14 = Replace(ZDY_zm14, vbCrLf, "")
                    If ZDYap14 <> "" Then
                        Try
                            ' TB_ZL14 is filled first because the caption fallback reads it.
                            TB_ZL14.Text = ZDYap14
                            TB_ZM14.Text = ZDYmz14
                            If ZDYmz14 <> "" Then
                                BT_Z14.Content = ZDYmz14
                            Else
                                Try
                                    ' Caption from the last path segment when no name is stored.
                                    If Path.GetFileName(TB_ZL14.Text) <> "" Then
                                        BT_Z14.Content = Path.GetFileName(TB_ZL14.Text)
                                    Else
                                        BT_Z14.Content = TB_ZL14.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z14.Content = TB_ZL14.Text
                                End Try

                            End If

                            ' Icon for the path from the file; a throw moves on to the fallback.
                            IM_ZDY14.Source = GetIcon(ZDYap14)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap14
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap14
                                ' If this throws, slot 14 keeps what the first attempt set.
                                ZDY_LZ()
                                IM_ZDY14.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap14_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL14 now holds the rebuilt path instead of the file's text.
                                TB_ZL14.Text = ZDYap14_2
                                If ZDYmz14 <> "" Then
                                    BT_Z14.Content = ZDYmz14
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap14_2) <> "" Then
                                            BT_Z14.Content = Path.GetFileName(ZDYap14_2)
                                        Else
                                            BT_Z14.Content = ZDYap14_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z14.Content = ZDYap14_2
                                    End Try

                                End If

                                ' ZDYap14 equals ZDYap14_2 from here.
                                ZDYap14 = ZDYap14_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 14: caption cleared, button faded below.
                        BT_Z14.Content = ""
                        BT_Z14.Opacity = 0.2
                    End If

                End If

                ' Slot 15: ChildNodes(14), expected 15. Text that does not convert throws and ends
                ' loading for slots 15 to 50.
                i15 += xmlRoot.ChildNodes(xmlsz + 14).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 15 loads slot 15.
                If i15 = 15 Then
                    ZDY_gx15 = ZDY_gx15 + xmlRoot.ChildNodes(xmlsz + 14).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm15 = ZDY_zm15 + xmlRoot.ChildNodes(xmlsz + 14).ChildNodes(2).InnerText + vbCrLf
                    ' Every CR-LF pair is removed; a lone line feed stays.
                    ZDYap15 = Replace(ZDY_gx15, vbCrLf, "")
                    ZDYmz15 = Replace(ZDY_zm15, vbCrLf, "")
                    ' An empty path dims slot 15 instead of filling it.
                    If ZDYap15 <> "" Then
                        Try
                            TB_ZL15.Text = ZDYap15
                            TB_ZM15.Text = ZDYmz15
                            ' Name first, then path-derived caption.
                            If ZDYmz15 <> "" Then
                                BT_Z15.Content = ZDYmz15
                            Else
                                Try
                                    ' Example: "F:\Apps\notes.exe" gives "notes.exe".
                                    If Path.GetFileName(TB_ZL15.Text) <> "" Then
                                        BT_Z15.Content = Path.GetFileName(TB_ZL15.Text)
                                    Else
                                        BT_Z15.Content = TB_ZL15.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z15.Content = TB_ZL15.Text
                                End Try

                            End If

                            ' GetIcon is the last step of the first attempt; earlier values stay
                            ' if it throws.
                            IM_ZDY15.Source = GetIcon(ZDYap15)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap15
                                ' ZDY_LZ throwing leaves slot 15 unchanged from the first attempt.
                                ZDY_LZ()
                                IM_ZDY15.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument just above.
                                ZDYap15_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL15.Text = ZDYap15_2
                                If ZDYmz15 <> "" Then
                                    BT_Z15.Content = ZDYmz15
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap15_2) <> "" Then
                                            BT_Z15.Content = Path.GetFileName(ZDYap15_2)
                                        Else
                                            BT_Z15.Content = ZDYap15_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z15.Content = ZDYap15_2
                                    End Try

                                End If

                                ' ZDYap15 replaced only after a fully successful fallback.
                                ZDYap15 = ZDYap15_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 15: caption cleared.
                        BT_Z15.Content = ""
                        BT_Z15.Opacity = 0.2
                    End If

                End If

                ' Slot 16 reads ChildNodes(15) and expects 16. A file with 15 entries stops
                ' loading here.
                i16 += xmlRoot.ChildNodes(xmlsz + 15).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 16 as it was.
                If i16 = 16 Then
                    ZDY_gx16 = ZDY_gx16 + xmlRoot.ChildNodes(xmlsz + 15).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm16 = ZDY_zm16 + xmlRoot.ChildNodes(xmlsz + 15).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap16 and ZDYmz16 persist after the handler returns.
                    ZDYap16 = Replace(ZDY_gx16, vbCrLf, "")
                    ZDYmz16 = Replace(ZDY_zm16, vbCrLf, "")
                    If ZDYap16 <> "" Then
                        Try
                            ' Text boxes are written only when the path is not empty.
                            TB_ZL16.Text = ZDYap16
                            TB_ZM16.Text = ZDYmz16
                            If ZDYmz16 <> "" Then
                                BT_Z16.Content = ZDYmz16
                            Else
                                Try
                                    ' A GetFileName exception falls to the Catch below, which
                                    ' shows the full path.
                                    If Path.GetFileName(TB_ZL16.Text) <> "" Then
                                        BT_Z16.Content = Path.GetFileName(TB_ZL16.Text)
                                    Else
                                        BT_Z16.Content = TB_ZL16.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z16.Content = TB_ZL16.Text
                                End Try

                            End If

                            ' IM_ZDY16 changes only if this call returns.
                            IM_ZDY16.Source = GetIcon(ZDYap16)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap16
                                ' ZDY_ZDYZ1 is read only after this returns.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL16 changes.
                                IM_ZDY16.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap16_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL16.Text = ZDYap16_2
                                If ZDYmz16 <> "" Then
                                    BT_Z16.Content = ZDYmz16
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap16_2) <> "" Then
                                            BT_Z16.Content = Path.GetFileName(ZDYap16_2)
                                        Else
                                            BT_Z16.Content = ZDYap16_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z16.Content = ZDYap16_2
                                    End Try

                                End If

                                ' ZDYap16 changes only if every fallback step succeeded.
                                ZDYap16 = ZDYap16_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 16: caption cleared; text boxes keep earlier text.
                        BT_Z16.Content = ""
                        BT_Z16.Opacity = 0.2
                    End If

                End If

                ' Slot 17 reads index 16; a first child of "17" gives i17 = 0 + 17 = 17.
                i17 += xmlRoot.ChildNodes(xmlsz + 16).ChildNodes(0).InnerText + vbCrLf
                ' Only an exact 17 loads slot 17.
                If i17 = 17 Then
                    ZDY_gx17 = ZDY_gx17 + xmlRoot.ChildNodes(xmlsz + 16).ChildNodes(1).InnerText + vbCrLf
                    ' An entry with two children throws here and skips slots 17 to 50.
                    ZDY_zm17 = ZDY_zm17 + xmlRoot.ChildNodes(xmlsz + 16).ChildNodes(2).InnerText + vbCrLf
                    ZDYap17 = Replace(ZDY_gx17, vbCrLf, "")
                    ZDYmz17 = Replace(ZDY_zm17, vbCrLf, "")
                    ' The check sees the cleaned path.
                    If ZDYap17 <> "" Then
                        Try
                            TB_ZL17.Text = ZDYap17
                            TB_ZM17.Text = ZDYmz17
                            ' A non-empty name wins over the path.
                            If ZDYmz17 <> "" Then
                                BT_Z17.Content = ZDYmz17
                            Else
                                Try
                                    ' Caption from TB_ZL17's last segment.
                                    If Path.GetFileName(TB_ZL17.Text) <> "" Then
                                        BT_Z17.Content = Path.GetFileName(TB_ZL17.Text)
                                    Else
                                        BT_Z17.Content = TB_ZL17.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z17.Content = TB_ZL17.Text
                                End Try

                            End If

                            ' A throw here starts the fallback for slot 17; the caption chosen
                            ' above stays until then.
                            IM_ZDY17.Source = GetIcon(ZDYap17)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap17
                                ' If ZDY_LZ throws, slot 17 keeps its first-attempt values.
                                ZDY_LZ()
                                IM_ZDY17.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap17_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL17 now shows the rebuilt path.
                                TB_ZL17.Text = ZDYap17_2
                                If ZDYmz17 <> "" Then
                                    BT_Z17.Content = ZDYmz17
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap17_2) <> "" Then
                                            BT_Z17.Content = Path.GetFileName(ZDYap17_2)
                                        Else
                                            BT_Z17.Content = ZDYap17_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z17.Content = ZDYap17_2
                                    End Try

                                End If

                                ' ZDYap17 equals ZDYap17_2 after this.
                                ZDYap17 = ZDYap17_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 17: caption cleared.
                        BT_Z17.Content = ""
                        ' Faded to 0.2; not restored in this method.
                        BT_Z17.Opacity = 0.2
                    End If

                End If

                ' Slot 18 reads ChildNodes(17), expected 18.
                i18 += xmlRoot.ChildNodes(xmlsz + 17).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 18 is skipped and keeps its earlier state.
                If i18 = 18 Then
                    ZDY_gx18 = ZDY_gx18 + xmlRoot.ChildNodes(xmlsz + 17).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm18 = ZDY_zm18 + xmlRoot.ChildNodes(xmlsz + 17).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap18 holds the cleaned path after the handler ends.
                    ZDYap18 = Replace(ZDY_gx18, vbCrLf, "")
                    ZDYmz18 = Replace(ZDY_zm18, vbCrLf, "")
                    If ZDYap18 <> "" Then
                        Try
                            ' TB_ZL18 is written before the caption is chosen.
                            TB_ZL18.Text = ZDYap18
                            TB_ZM18.Text = ZDYmz18
                            If ZDYmz18 <> "" Then
                                BT_Z18.Content = ZDYmz18
                            Else
                                Try
                                    ' Example: a path ending in "\" gives "" here and the full
                                    ' path is shown.
                                    If Path.GetFileName(TB_ZL18.Text) <> "" Then
                                        BT_Z18.Content = Path.GetFileName(TB_ZL18.Text)
                                    Else
                                        BT_Z18.Content = TB_ZL18.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z18.Content = TB_ZL18.Text
                                End Try

                            End If

                            ' GetIcon runs after the caption, so a throw leaves that caption in
                            ' place.
                            IM_ZDY18.Source = GetIcon(ZDYap18)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap18
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap18
                                ' A throw here leaves slot 18 as the first attempt left it.
                                ZDY_LZ()
                                IM_ZDY18.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap18_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL18 switches to the rebuilt path.
                                TB_ZL18.Text = ZDYap18_2
                                If ZDYmz18 <> "" Then
                                    BT_Z18.Content = ZDYmz18
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap18_2) <> "" Then
                                            BT_Z18.Content = Path.GetFileName(ZDYap18_2)
                                        Else
                                            BT_Z18.Content = ZDYap18_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z18.Content = ZDYap18_2
                                    End Try

                                End If

                                ' ZDYap18 replaced only after a complete fallback.
                                ZDYap18 = ZDYap18_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 18: caption cleared, image untouched.
                        BT_Z18.Content = ""
                        BT_Z18.Opacity = 0.2
                    End If

                End If

                ' Slot 19 reads index 18 and expects 19; an earlier failure would already have
                ' skipped it.
                i19 += xmlRoot.ChildNodes(xmlsz + 18).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 19 loads slot 19.
                If i19 = 19 Then
                    ZDY_gx19 = ZDY_gx19 + xmlRoot.ChildNodes(xmlsz + 18).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm19 = ZDY_zm19 + xmlRoot.ChildNodes(xmlsz + 18).ChildNodes(2).InnerText + vbCrLf
                    ' Only CR-LF pairs are removed from the path.
                    ZDYap19 = Replace(ZDY_gx19, vbCrLf, "")
                    ZDYmz19 = Replace(ZDY_zm19, vbCrLf, "")
                    ' A path of spaces is not empty and is loaded.
                    If ZDYap19 <> "" Then
                        Try
                            TB_ZL19.Text = ZDYap19
                            TB_ZM19.Text = ZDYmz19
                            ' Stored name as the caption when present.
                            If ZDYmz19 <> "" Then
                                BT_Z19.Content = ZDYmz19
                            Else
                                Try
                                    ' GetFileName splits at the last separator without checking
                                    ' the disk.
                                    If Path.GetFileName(TB_ZL19.Text) <> "" Then
                                        BT_Z19.Content = Path.GetFileName(TB_ZL19.Text)
                                    Else
                                        BT_Z19.Content = TB_ZL19.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z19.Content = TB_ZL19.Text
                                End Try

                            End If

                            ' IM_ZDY19.Source is set only if GetIcon returns.
                            IM_ZDY19.Source = GetIcon(ZDYap19)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap19
                                ' ZDY_ZDYZ1 is read after this returns.
                                ZDY_LZ()
                                IM_ZDY19.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above.
                                ZDYap19_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL19.Text = ZDYap19_2
                                If ZDYmz19 <> "" Then
                                    BT_Z19.Content = ZDYmz19
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap19_2) <> "" Then
                                            BT_Z19.Content = Path.GetFileName(ZDYap19_2)
                                        Else
                                            BT_Z19.Content = ZDYap19_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z19.Content = ZDYap19_2
                                    End Try

                                End If

                                ' ZDYap19 changes only after every fallback step succeeded.
                                ZDYap19 = ZDYap19_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 19: caption cleared.
                        BT_Z19.Content = ""
                        BT_Z19.Opacity = 0.2
                    End If

                End If

                ' Slot 20: ChildNodes(19), expected 20. A 19-entry file ends loading here.
                i20 += xmlRoot.ChildNodes(xmlsz + 19).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 20 untouched.
                If i20 = 20 Then
                    ZDY_gx20 = ZDY_gx20 + xmlRoot.ChildNodes(xmlsz + 19).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm20 = ZDY_zm20 + xmlRoot.ChildNodes(xmlsz + 19).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap20 and ZDYmz20 persist after the handler returns.
                    ZDYap20 = Replace(ZDY_gx20, vbCrLf, "")
                    ZDYmz20 = Replace(ZDY_zm20, vbCrLf, "")
                    If ZDYap20 <> "" Then
                        Try
                            ' Text boxes filled only on the non-empty branch.
                            TB_ZL20.Text = ZDYap20
                            TB_ZM20.Text = ZDYmz20
                            If ZDYmz20 <> "" Then
                                BT_Z20.Content = ZDYmz20
                            Else
                                Try
                                    ' Example: "G:\Tools\calc.exe" gives "calc.exe".
                                    If Path.GetFileName(TB_ZL20.Text) <> "" Then
                                        BT_Z20.Content = Path.GetFileName(TB_ZL20.Text)
                                    Else
                                        BT_Z20.Content = TB_ZL20.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z20.Content = TB_ZL20.Text
                                End Try

                            End If

                            ' A throw here sends slot 20 to the fallback.
                            IM_ZDY20.Source = GetIcon(ZDYap20)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap20
                                ' ZDY_LZ throwing leaves slot 20 unchanged from the first attempt.
                                ZDY_LZ()
                                IM_ZDY20.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap20_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL20 now holds the rebuilt path.
                                TB_ZL20.Text = ZDYap20_2
                                If ZDYmz20 <> "" Then
                                    BT_Z20.Content = ZDYmz20
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap20_2) <> "" Then
                                            BT_Z20.Content = Path.GetFileName(ZDYap20_2)
                                        Else
                                            BT_Z20.Content = ZDYap20_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z20.Content = ZDYap20_2
                                    End Try

                                End If

                                ' ZDYap20 equals ZDYap20_2 from here.
                                ZDYap20 = ZDYap20_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 20: caption cleared.
                        BT_Z20.Content = ""
                        ' Faded to 0.2; IsEnabled not changed.
                        BT_Z20.Opacity = 0.2
                    End If

                End If

                ' Slot 21 reads index 20 and expects 21.
                i21 += xmlRoot.ChildNodes(xmlsz + 20).ChildNodes(0).InnerText + vbCrLf
                ' Only the exact value 21 loads slot 21.
                If i21 = 21 Then
                    ZDY_gx21 = ZDY_gx21 + xmlRoot.ChildNodes(xmlsz + 20).ChildNodes(1).InnerText + vbCrLf
                    ' An entry missing its third child throws here and stops loading for slots 21
                    ' to 50.
                    ZDY_zm21 = ZDY_zm21 + xmlRoot.ChildNodes(xmlsz + 20).ChildNodes(2).InnerText + vbCrLf
                    ZDYap21 = Replace(ZDY_gx21, vbCrLf, "")
                    ZDYmz21 = Replace(ZDY_zm21, vbCrLf, "")
                    ' The cleaned path decides between filling and dimming.
                    If ZDYap21 <> "" Then
                        Try
                            TB_ZL21.Text = ZDYap21
                            TB_ZM21.Text = ZDYmz21
                            ' Name first for the caption.
                            If ZDYmz21 <> "" Then
                                BT_Z21.Content = ZDYmz21
                            Else
                                Try
                                    ' Caption from the path's last segment when no name is stored.
                                    If Path.GetFileName(TB_ZL21.Text) <> "" Then
                                        BT_Z21.Content = Path.GetFileName(TB_ZL21.Text)
                                    Else
                                        BT_Z21.Content = TB_ZL21.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z21.Content = TB_ZL21.Text
                                End Try

                            End If

                            ' IM_ZDY21 changes only if this returns.
                            IM_ZDY21.Source = GetIcon(ZDYap21)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap21
                                ' If this throws, slot 21 keeps its first-attempt values.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL21 is changed.
                                IM_ZDY21.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap21_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL21.Text = ZDYap21_2
                                If ZDYmz21 <> "" Then
                                    BT_Z21.Content = ZDYmz21
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap21_2) <> "" Then
                                            BT_Z21.Content = Path.GetFileName(ZDYap21_2)
                                        Else
                                            BT_Z21.Content = ZDYap21_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z21.Content = ZDYap21_2
                                    End Try

                                End If

                                ' ZDYap21 replaced only after a fully successful fallback.
                                ZDYap21 = ZDYap21_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 21: caption cleared; text boxes and image keep
                        ' earlier content.
                        BT_Z21.Content = ""
                        BT_Z21.Opacity = 0.2
                    End If

                End If

                ' Slot 22 reads ChildNodes(21); "22" gives i22 = 22 and loads it.
                i22 += xmlRoot.ChildNodes(xmlsz + 21).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 22 keeps its earlier state.
                If i22 = 22 Then
                    ZDY_gx22 = ZDY_gx22 + xmlRoot.ChildNodes(xmlsz + 21).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm22 = ZDY_zm22 + xmlRoot.ChildNodes(xmlsz + 21).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap22 keeps the cleaned path after the handler returns.
                    ZDYap22 = Replace(ZDY_gx22, vbCrLf, "")
                    ZDYmz22 = Replace(ZDY_zm22, vbCrLf, "")
                    If ZDYap22 <> "" Then
                        Try
                            ' TB_ZL22 is written first, since the caption fallback reads it.
                            TB_ZL22.Text = ZDYap22
                            TB_ZM22.Text = ZDYmz22
                            If ZDYmz22 <> "" Then
                                BT_Z22.Content = ZDYmz22
                            Else
                                Try
                                    ' A GetFileName exception leads to the Catch below, which
                                    ' shows the full path.
                                    If Path.GetFileName(TB_ZL22.Text) <> "" Then
                                        BT_Z22.Content = Path.GetFileName(TB_ZL22.Text)
                                    Else
                                        BT_Z22.Content = TB_ZL22.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z22.Content = TB_ZL22.Text
                                End Try

                            End If

                            ' GetIcon runs last in the first attempt.
                            IM_ZDY22.Source = GetIcon(ZDYap22)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap22
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap22
                                ' ZDY_LZ throwing leaves slot 22 unchanged.
                                ZDY_LZ()
                                IM_ZDY22.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap22_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL22 switches to the rebuilt path.
                                TB_ZL22.Text = ZDYap22_2
                                If ZDYmz22 <> "" Then
                                    BT_Z22.Content = ZDYmz22
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap22_2) <> "" Then
                                            BT_Z22.Content = Path.GetFileName(ZDYap22_2)
                                        Else
                                            BT_Z22.Content = ZDYap22_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z22.Content = ZDYap22_2
                                    End Try

                                End If

                                ' ZDYap22 changes only if the fallback completed.
                                ZDYap22 = ZDYap22_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 22: caption cleared.
                        BT_Z22.Content = ""
                        BT_Z22.Opacity = 0.2
                    End If

                End If

                ' Slot 23 reads index 22 and expects 23. Non-numeric text here throws and skips
                ' slots 23 to 50.
                i23 += xmlRoot.ChildNodes(xmlsz + 22).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 23 loads slot 23.
                If i23 = 23 Then
                    ZDY_gx23 = ZDY_gx23 + xmlRoot.ChildNodes(xmlsz + 22).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm23 = ZDY_zm23 + xmlRoot.ChildNodes(xmlsz + 22).ChildNodes(2).InnerText + vbCrLf
                    ' Every CR-LF pair is removed from the path; other characters stay.
                    ZDYap23 = Replace(ZDY_gx23, vbCrLf, "")
                    ZDYmz23 = Replace(ZDY_zm23, vbCrLf, "")
                    ' An empty path dims slot 23.
                    If ZDYap23 <> "" Then
                        Try
                            TB_ZL23.Text = ZDYap23
                            TB_ZM23.Text = ZDYmz23
                            ' A stored name wins over the path.
                            If ZDYmz23 <> "" Then
                                BT_Z23.Content = ZDYmz23
                            Else
                                Try
                                    ' Example: "H:\Data\" gives "" and the full path becomes the
                                    ' caption.
                                    If Path.GetFileName(TB_ZL23.Text) <> "" Then
                                        BT_Z23.Content = Path.GetFileName(TB_ZL23.Text)
                                    Else
                                        BT_Z23.Content = TB_ZL23.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z23.Content = TB_ZL23.Text
                                End Try

                            End If

                            ' A throw here, or in the text box steps above, starts the fallback.
                            IM_ZDY23.Source = GetIcon(ZDYap23)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap23
                                ' ZDY_ZDYZ1 is read only after this returns.
                                ZDY_LZ()
                                IM_ZDY23.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above.
                                ZDYap23_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL23.Text = ZDYap23_2
                                If ZDYmz23 <> "" Then
                                    BT_Z23.Content = ZDYmz23
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap23_2) <> "" Then
                                            BT_Z23.Content = Path.GetFileName(ZDYap23_2)
                                        Else
                                            BT_Z23.Content = ZDYap23_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z23.Content = ZDYap23_2
                                    End Try

                                End If

                                ' ZDYap23 equals ZDYap23_2 after this.
                                ZDYap23 = ZDYap23_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 23: caption cleared.
                        BT_Z23.Content = ""
                        ' Faded to 0.2; nothing here restores it.
                        BT_Z23.Opacity = 0.2
                    End If

                End If

                ' Slot 24: ChildNodes(23), expected 24. A 23-entry file ends loading here.
                i24 += xmlRoot.ChildNodes(xmlsz + 23).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 24 as it was.
                If i24 = 24 Then
                    ZDY_gx24 = ZDY_gx24 + xmlRoot.ChildNodes(xmlsz + 23).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm24 = ZDY_zm24 + xmlRoot.ChildNodes(xmlsz + 23).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap24 and ZDYmz24 persist after the handler returns.
                    ZDYap24 = Replace(ZDY_gx24, vbCrLf, "")
                    ZDYmz24 = Replace(ZDY_zm24, vbCrLf, "")
                    If ZDYap24 <> "" Then
                        Try
                            ' Text boxes are written only when the path is not empty.
                            TB_ZL24.Text = ZDYap24
                            TB_ZM24.Text = ZDYmz24
                            If ZDYmz24 <> "" Then
                                BT_Z24.Content = ZDYmz24
                            Else
                                Try
                                    ' Caption from TB_ZL24's last segment when the name is empty.
                                    If Path.GetFileName(TB_ZL24.Text) <> "" Then
                                        BT_Z24.Content = Path.GetFileName(TB_ZL24.Text)
                                    Else
                                        BT_Z24.Content = TB_ZL24.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z24.Content = TB_ZL24.Text
                                End Try

                            End If

                            ' IM_ZDY24 changes only if GetIcon returns.
                            IM_ZDY24.Source = GetIcon(ZDYap24)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap24
                                ' If ZDY_LZ throws, slot 24 keeps the first attempt's values.
                                ZDY_LZ()
                                IM_ZDY24.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap24_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL24 now shows the rebuilt path.
                                TB_ZL24.Text = ZDYap24_2
                                If ZDYmz24 <> "" Then
                                    BT_Z24.Content = ZDYmz24
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap24_2) <> "" Then
                                            BT_Z24.Content = Path.GetFileName(ZDYap24_2)
                                        Else
                                            BT_Z24.Content = ZDYap24_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z24.Content = ZDYap24_2
                                    End Try

                                End If

                                ' ZDYap24 replaced only after every fallback step succeeded.
                                ZDYap24 = ZDYap24_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 24: caption cleared, image untouched.
                        BT_Z24.Content = ""
                        BT_Z24.Opacity = 0.2
                    End If

                End If

                ' Slot 25 reads index 24 and expects 25, the midpoint of the fifty slots.
                i25 += xmlRoot.ChildNodes(xmlsz + 24).ChildNodes(0).InnerText + vbCrLf
                ' Only an exact 25 loads slot 25.
                If i25 = 25 Then
                    ZDY_gx25 = ZDY_gx25 + xmlRoot.ChildNodes(xmlsz + 24).ChildNodes(1).InnerText + vbCrLf
                    ' An entry with two children throws here and ends loading for slots 25 to 50.
                    ZDY_zm25 = ZDY_zm25 + xmlRoot.ChildNodes(xmlsz + 24).ChildNodes(2).InnerText + vbCrLf
                    ZDYap25 = Replace(ZDY_gx25, vbCrLf, "")
                    ZDYmz25 = Replace(ZDY_zm25, vbCrLf, "")
                    ' The check uses the cleaned path.
                    If ZDYap25 <> "" Then
                        Try
                            TB_ZL25.Text = ZDYap25
                            TB_ZM25.Text = ZDYmz25
                            ' Name first for the caption.
                            If ZDYmz25 <> "" Then
                                BT_Z25.Content = ZDYmz25
                            Else
                                Try
                                    ' GetFileName does not check that the file exists.
                                    If Path.GetFileName(TB_ZL25.Text) <> "" Then
                                        BT_Z25.Content = Path.GetFileName(TB_ZL25.Text)
                                    Else
                                        BT_Z25.Content = TB_ZL25.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z25.Content = TB_ZL25.Text
                                End Try

                            End If

                            ' A throw here leaves the caption chosen above until the fallback
                            ' replaces it.
                            IM_ZDY25.Source = GetIcon(ZDYap25)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap25
                                ' ZDY_LZ throwing leaves slot 25 unchanged.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL25 changes.
                                IM_ZDY25.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap25_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL25.Text = ZDYap25_2
                                If ZDYmz25 <> "" Then
                                    BT_Z25.Content = ZDYmz25
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap25_2) <> "" Then
                                            BT_Z25.Content = Path.GetFileName(ZDYap25_2)
                                        Else
                                            BT_Z25.Content = ZDYap25_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z25.Content = ZDYap25_2
                                    End Try

                                End If

                                ' ZDYap25 equals ZDYap25_2 after this.
                                ZDYap25 = ZDYap25_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 25: caption cleared.
                        BT_Z25.Content = ""
                        BT_Z25.Opacity = 0.2
                    End If

                End If

                ' Slot 26 reads ChildNodes(25); "26" gives i26 = 26.
                i26 += xmlRoot.ChildNodes(xmlsz + 25).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 26 is skipped and keeps its earlier state.
                If i26 = 26 Then
                    ZDY_gx26 = ZDY_gx26 + xmlRoot.ChildNodes(xmlsz + 25).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm26 = ZDY_zm26 + xmlRoot.ChildNodes(xmlsz + 25).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap26 holds the cleaned path after the handler ends.
                    ZDYap26 = Replace(ZDY_gx26, vbCrLf, "")
                    ZDYmz26 = Replace(ZDY_zm26, vbCrLf, "")
                    If ZDYap26 <> "" Then
                        Try
                            ' TB_ZL26 is written before the caption is chosen.
                            TB_ZL26.Text = ZDYap26
                            TB_ZM26.Text = ZDYmz26
                            If ZDYmz26 <> "" Then
                                BT_Z26.Content = ZDYmz26
                            Else
                                Try
                                    ' Example: "I:\Games\play.exe" gives "play.exe".
                                    If Path.GetFileName(TB_ZL26.Text) <> "" Then
                                        BT_Z26.Content = Path.GetFileName(TB_ZL26.Text)
                                    Else
                                        BT_Z26.Content = TB_ZL26.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z26.Content = TB_ZL26.Text
                                End Try

                            End If

                            ' IM_ZDY26.Source is set only when this returns.
                            IM_ZDY26.Source = GetIcon(ZDYap26)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap26
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap26
                                ' If this throws, slot 26 keeps its first-attempt values.
                                ZDY_LZ()
                                IM_ZDY26.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap26_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL26 switches to the rebuilt path.
                                TB_ZL26.Text = ZDYap26_2
                                If ZDYmz26 <> "" Then
                                    BT_Z26.Content = ZDYmz26
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap26_2) <> "" Then
                                            BT_Z26.Content = Path.GetFileName(ZDYap26_2)
                                        Else
                                            BT_Z26.Content = ZDYap26_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z26.Content = ZDYap26_2
                                    End Try

                                End If

                                ' ZDYap26 changes only after a complete fallback.
                                ZDYap26 = ZDYap26_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 26: caption cleared.
                        BT_Z26.Content = ""
                        ' Faded to 0.2; IsEnabled not changed.
                        BT_Z26.Opacity = 0.2
                    End If

                End If

                ' Slot 27 reads index 26 and expects 27; an exception in any earlier slot would
                ' already have skipped it.
                i27 += xmlRoot.ChildNodes(xmlsz + 26).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 27 loads slot 27.
                If i27 = 27 Then
                    ZDY_gx27 = ZDY_gx27 + xmlRoot.ChildNodes(xmlsz + 26).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm27 = ZDY_zm27 + xmlRoot.ChildNodes(xmlsz + 26).ChildNodes(2).InnerText + vbCrLf
                    ' Only CR-LF pairs are stripped from the path.
                    ZDYap27 = Replace(ZDY_gx27, vbCrLf, "")
                    ZDYmz27 = Replace(ZDY_zm27, vbCrLf, "")
                    ' A path of spaces passes this test.
                    If ZDYap27 <> "" Then
                        Try
                            TB_ZL27.Text = ZDYap27
                            TB_ZM27.Text = ZDYmz27
                            ' A stored name is used as the caption.
                            If ZDYmz27 <> "" Then
                                BT_Z27.Content = ZDYmz27
                            Else
                                Try
                                    ' Caption from the last path segment when no name is stored.
                                    If Path.GetFileName(TB_ZL27.Text) <> "" Then
                                        BT_Z27.Content = Path.GetFileName(TB_ZL27.Text)
                                    Else
                                        BT_Z27.Content = TB_ZL27.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z27.Content = TB_ZL27.Text
                                End Try

                            End If

                            ' GetIcon runs after the captions, so a throw leaves them in place.
                            IM_ZDY27.Source = GetIcon(ZDYap27)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap27
                                ' ZDY_ZDYZ1 is read only after this returns.
                                ZDY_LZ()
                                IM_ZDY27.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above.
                                ZDYap27_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL27.Text = ZDYap27_2
                                If ZDYmz27 <> "" Then
                                    BT_Z27.Content = ZDYmz27
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap27_2) <> "" Then
                                            BT_Z27.Content = Path.GetFileName(ZDYap27_2)
                                        Else
                                            BT_Z27.Content = ZDYap27_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z27.Content = ZDYap27_2
                                    End Try

                                End If

                                ' ZDYap27 replaced only after all fallback steps succeeded.
                                ZDYap27 = ZDYap27_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 27: caption cleared; text boxes keep earlier text.
                        BT_Z27.Content = ""
                        BT_Z27.Opacity = 0.2
                    End If

                End If

                ' Slot 28: ChildNodes(27), expected 28. Non-numeric text here ends loading for
                ' slots 28 to 50.
                i28 += xmlRoot.ChildNodes(xmlsz + 27).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 28 untouched.
                If i28 = 28 Then
                    ZDY_gx28 = ZDY_gx28 + xmlRoot.ChildNodes(xmlsz + 27).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm28 = ZDY_zm28 + xmlRoot.ChildNodes(xmlsz + 27).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap28 and ZDYmz28 persist after the handler returns.
                    ZDYap28 = Replace(ZDY_gx28, vbCrLf, "")
                    ZDYmz28 = Replace(ZDY_zm28, vbCrLf, "")
                    If ZDYap28 <> "" Then
                        Try
                            ' Text boxes filled only on this branch.
                            TB_ZL28.Text = ZDYap28
                            TB_ZM28.Text = ZDYmz28
                            If ZDYmz28 <> "" Then
                                BT_Z28.Content = ZDYmz28
                            Else
                                Try
                                    ' A GetFileName exception leads to the Catch below and the
                                    ' full path.
                                    If Path.GetFileName(TB_ZL28.Text) <> "" Then
                                        BT_Z28.Content = Path.GetFileName(TB_ZL28.Text)
                                    Else
                                        BT_Z28.Content = TB_ZL28.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z28.Content = TB_ZL28.Text
                                End Try

                            End If

                            ' A throw here sends slot 28 to the fallback.
                            IM_ZDY28.Source = GetIcon(ZDYap28)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap28
                                ' ZDY_LZ throwing leaves slot 28 unchanged.
                                ZDY_LZ()
                                IM_ZDY28.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap28_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL28 now holds the rebuilt path.
                                TB_ZL28.Text = ZDYap28_2
                                If ZDYmz28 <> "" Then
                                    BT_Z28.Content = ZDYmz28
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap28_2) <> "" Then
                                            BT_Z28.Content = Path.GetFileName(ZDYap28_2)
                                        Else
                                            BT_Z28.Content = ZDYap28_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z28.Content = ZDYap28_2
                                    End Try

                                End If

                                ' ZDYap28 equals ZDYap28_2 from here.
                                ZDYap28 = ZDYap28_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 28: caption cleared.
                        BT_Z28.Content = ""
                        BT_Z28.Opacity = 0.2
                    End If

                End If

                ' Slot 29 reads index 28 and expects 29. A 28-entry file ends loading here.
                i29 += xmlRoot.ChildNodes(xmlsz + 28).ChildNodes(0).InnerText + vbCrLf
                ' Only the exact value 29 loads slot 29.
                If i29 = 29 Then
                    ZDY_gx29 = ZDY_gx29 + xmlRoot.ChildNodes(xmlsz + 28).ChildNodes(1).InnerText + vbCrLf
                    ' The name is read from the third child; a missing third child throws and
                    ' stops loading.
                    ZDY_zm29 = ZDY_zm29 + xmlRoot.ChildNodes(xmlsz + 28).ChildNodes(2).InnerText + vbCrLf
                    ZDYap29 = Replace(ZDY_gx29, vbCrLf, "")
                    ZDYmz29 = Replace(ZDY_zm29, vbCrLf, "")
                    ' The cleaned path decides between filling and dimming.
                    If ZDYap29 <> "" Then
                        Try
                            TB_ZL29.Text = ZDYap29
                            TB_ZM29.Text = ZDYmz29
                            ' Name wins over the path for the caption.
                            If ZDYmz29 <> "" Then
                                BT_Z29.Content = ZDYmz29
                            Else
                                Try
                                    ' Example: "J:\Util\" gives "" and the full path is shown.
                                    If Path.GetFileName(TB_ZL29.Text) <> "" Then
                                        BT_Z29.Content = Path.GetFileName(TB_ZL29.Text)
                                    Else
                                        BT_Z29.Content = TB_ZL29.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z29.Content = TB_ZL29.Text
                                End Try

                            End If

                            ' IM_ZDY29 changes only if this returns.
                            IM_ZDY29.Source = GetIcon(ZDYap29)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap29
                                ' If this throws, slot 29 keeps the first attempt's values.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL29 is changed.
                                IM_ZDY29.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap29_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL29.Text = ZDYap29_2
                                If ZDYmz29 <> "" Then
                                    BT_Z29.Content = ZDYmz29
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap29_2) <> "" Then
                                            BT_Z29.Content = Path.GetFileName(ZDYap29_2)
                                        Else
                                            BT_Z29.Content = ZDYap29_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z29.Content = ZDYap29_2
                                    End Try

                                End If

                                ' ZDYap29 changes only after a fully successful fallback.
                                ZDYap29 = ZDYap29_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 29: caption cleared.
                        BT_Z29.Content = ""
                        ' Faded to 0.2; not restored in this method.
                        BT_Z29.Opacity = 0.2
                    End If

                End If

                ' Slot 30 reads ChildNodes(29); "30" gives i30 = 30 and loads the slot.
                i30 += xmlRoot.ChildNodes(xmlsz + 29).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 30 keeps its earlier state.
                If i30 = 30 Then
                    ZDY_gx30 = ZDY_gx30 + xmlRoot.ChildNodes(xmlsz + 29).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm30 = ZDY_zm30 + xmlRoot.ChildNodes(xmlsz + 29).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap30 keeps the cleaned path after the handler returns.
                    ZDYap30 = Replace(ZDY_gx30, vbCrLf, "")
                    ZDYmz30 = Replace(ZDY_zm30, vbCrLf, "")
                    If ZDYap30 <> "" Then
                        Try
                            ' TB_ZL30 is written first, since the caption fallback reads it.
                            TB_ZL30.Text = ZDYap30
                            TB_ZM30.Text = ZDYmz30
                            If ZDYmz30 <> "" Then
                                BT_Z30.Content = ZDYmz30
                            Else
                                Try
                                    ' Caption from TB_ZL30's last segment when no name is stored.
                                    If Path.GetFileName(TB_ZL30.Text) <> "" Then
                                        BT_Z30.Content = Path.GetFileName(TB_ZL30.Text)
                                    Else
                                        BT_Z30.Content = TB_ZL30.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z30.Content = TB_ZL30.Text
                                End Try

                            End If

                            ' A throw here starts the fallback for slot 30.
                            IM_ZDY30.Source = GetIcon(ZDYap30)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap30
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap30
                                ' ZDY_LZ throwing leaves slot 30 as the first attempt left it.
                                ZDY_LZ()
                                IM_ZDY30.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap30_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL30 switches to the rebuilt path.
                                TB_ZL30.Text = ZDYap30_2
                                If ZDYmz30 <> "" Then
                                    BT_Z30.Content = ZDYmz30
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap30_2) <> "" Then
                                            BT_Z30.Content = Path.GetFileName(ZDYap30_2)
                                        Else
                                            BT_Z30.Content = ZDYap30_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z30.Content = ZDYap30_2
                                    End Try

                                End If

                                ' ZDYap30 equals ZDYap30_2 after this.
                                ZDYap30 = ZDYap30_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 30: caption cleared, image untouched.
                        BT_Z30.Content = ""
                        BT_Z30.Opacity = 0.2
                    End If

                End If

                ' Slot 31 reads index 30 and expects 31.
                i31 += xmlRoot.ChildNodes(xmlsz + 30).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 31 loads slot 31.
                If i31 = 31 Then
                    ZDY_gx31 = ZDY_gx31 + xmlRoot.ChildNodes(xmlsz + 30).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm31 = ZDY_zm31 + xmlRoot.ChildNodes(xmlsz + 30).ChildNodes(2).InnerText + vbCrLf
                    ' Every CR-LF pair is removed; a lone line feed stays.
                    ZDYap31 = Replace(ZDY_gx31, vbCrLf, "")
                    ZDYmz31 = Replace(ZDY_zm31, vbCrLf, "")
                    ' An empty path dims slot 31.
                    If ZDYap31 <> "" Then
                        Try
                            TB_ZL31.Text = ZDYap31
                            TB_ZM31.Text = ZDYmz31
                            ' A stored name is used as the caption.
                            If ZDYmz31 <> "" Then
                                BT_Z31.Content = ZDYmz31
                            Else
                                Try
                                    ' GetFileName splits at the last separator without touching
                                    ' the disk.
                                    If Path.GetFileName(TB_ZL31.Text) <> "" Then
                                        BT_Z31.Content = Path.GetFileName(TB_ZL31.Text)
                                    Else
                                        BT_Z31.Content = TB_ZL31.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z31.Content = TB_ZL31.Text
                                End Try

                            End If

                            ' GetIcon is the last step of the first attempt.
                            IM_ZDY31.Source = GetIcon(ZDYap31)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap31
                                ' ZDY_ZDYZ1 is read only after this returns.
                                ZDY_LZ()
                                IM_ZDY31.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above.
                                ZDYap31_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL31.Text = ZDYap31_2
                                If ZDYmz31 <> "" Then
                                    BT_Z31.Content = ZDYmz31
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap31_2) <> "" Then
                                            BT_Z31.Content = Path.GetFileName(ZDYap31_2)
                                        Else
                                            BT_Z31.Content = ZDYap31_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z31.Content = ZDYap31_2
                                    End Try

                                End If

                                ' ZDYap31 replaced only after every fallback step succeeded.
                                ZDYap31 = ZDYap31_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 31: caption cleared.
                        BT_Z31.Content = ""
                        BT_Z31.Opacity = 0.2
                    End If

                End If

                ' Slot 32: ChildNodes(31), expected 32. A 31-entry file ends loading here.
                i32 += xmlRoot.ChildNodes(xmlsz + 31).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 32 as it was.
                If i32 = 32 Then
                    ZDY_gx32 = ZDY_gx32 + xmlRoot.ChildNodes(xmlsz + 31).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm32 = ZDY_zm32 + xmlRoot.ChildNodes(xmlsz + 31).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap32 and ZDYmz32 persist after the handler returns.
                    ZDYap32 = Replace(ZDY_gx32, vbCrLf, "")
                    ZDYmz32 = Replace(ZDY_zm32, vbCrLf, "")
                    If ZDYap32 <> "" Then
                        Try
                            ' Text boxes are written only when the path is not empty.
                            TB_ZL32.Text = ZDYap32
                            TB_ZM32.Text = ZDYmz32
                            If ZDYmz32 <> "" Then
                                BT_Z32.Content = ZDYmz32
                            Else
                                Try
                                    ' Example: "K:\Media\tv.exe" gives "tv.exe".
                                    If Path.GetFileName(TB_ZL32.Text) <> "" Then
                                        BT_Z32.Content = Path.GetFileName(TB_ZL32.Text)
                                    Else
                                        BT_Z32.Content = TB_ZL32.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z32.Content = TB_ZL32.Text
                                End Try

                            End If

                            ' IM_ZDY32.Source is set only when GetIcon returns.
                            IM_ZDY32.Source = GetIcon(ZDYap32)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap32
                                ' If ZDY_LZ throws, slot 32 keeps its first-attempt values.
                                ZDY_LZ()
                                IM_ZDY32.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap32_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL32 now shows the rebuilt path.
                                TB_ZL32.Text = ZDYap32_2
                                If ZDYmz32 <> "" Then
                                    BT_Z32.Content = ZDYmz32
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap32_2) <> "" Then
                                            BT_Z32.Content = Path.GetFileName(ZDYap32_2)
                                        Else
                                            BT_Z32.Content = ZDYap32_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z32.Content = ZDYap32_2
                                    End Try

                                End If

                                ' ZDYap32 changes only after a complete fallback.
                                ZDYap32 = ZDYap32_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 32: caption cleared.
                        BT_Z32.Content = ""
                        ' Faded to 0.2; IsEnabled not changed.
                        BT_Z32.Opacity = 0.2
                    End If

                End If

                ' Slot 33 reads index 32 and expects 33. Non-numeric text here skips slots 33 to
                ' 50.
                i33 += xmlRoot.ChildNodes(xmlsz + 32).ChildNodes(0).InnerText + vbCrLf
                ' Only an exact 33 loads slot 33.
                If i33 = 33 Then
                    ZDY_gx33 = ZDY_gx33 + xmlRoot.ChildNodes(xmlsz + 32).ChildNodes(1).InnerText + vbCrLf
                    ' An entry missing its third child throws here.
                    ZDY_zm33 = ZDY_zm33 + xmlRoot.ChildNodes(xmlsz + 32).ChildNodes(2).InnerText + vbCrLf
                    ZDYap33 = Replace(ZDY_gx33, vbCrLf, "")
                    ZDYmz33 = Replace(ZDY_zm33, vbCrLf, "")
                    ' The check sees the cleaned path.
                    If ZDYap33 <> "" Then
                        Try
                            TB_ZL33.Text = ZDYap33
                            TB_ZM33.Text = ZDYmz33
                            ' Name first for the caption.
                            If ZDYmz33 <> "" Then
                                BT_Z33.Content = ZDYmz33
                            Else
                                Try
                                    ' Caption from the last path segment when no name is stored.
                                    If Path.GetFileName(TB_ZL33.Text) <> "" Then
                                        BT_Z33.Content = Path.GetFileName(TB_ZL33.Text)
                                    Else
                                        BT_Z33.Content = TB_ZL33.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z33.Content = TB_ZL33.Text
                                End Try

                            End If

                            ' A throw here leaves the earlier caption until the fallback replaces
                            ' it.
                            IM_ZDY33.Source = GetIcon(ZDYap33)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap33
                                ' ZDY_LZ throwing leaves slot 33 unchanged.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL33 changes.
                                IM_ZDY33.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap33_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL33.Text = ZDYap33_2
                                If ZDYmz33 <> "" Then
                                    BT_Z33.Content = ZDYmz33
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap33_2) <> "" Then
                                            BT_Z33.Content = Path.GetFileName(ZDYap33_2)
                                        Else
                                            BT_Z33.Content = ZDYap33_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z33.Content = ZDYap33_2
                                    End Try

                                End If

                                ' ZDYap33 equals ZDYap33_2 after this.
                                ZDYap33 = ZDYap33_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 33: caption cleared; text boxes keep earlier text.
                        BT_Z33.Content = ""
                        BT_Z33.Opacity = 0.2
                    End If

                End If

                ' Slot 34 reads ChildNodes(33); "34" gives i34 = 34.
                i34 += xmlRoot.ChildNodes(xmlsz + 33).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 34 is skipped.
                If i34 = 34 Then
                    ZDY_gx34 = ZDY_gx34 + xmlRoot.ChildNodes(xmlsz + 33).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm34 = ZDY_zm34 + xmlRoot.ChildNodes(xmlsz + 33).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap34 holds the cleaned path after the handler ends.
                    ZDYap34 = Replace(ZDY_gx34, vbCrLf, "")
                    ZDYmz34 = Replace(ZDY_zm34, vbCrLf, "")
                    If ZDYap34 <> "" Then
                        Try
                            ' TB_ZL34 is written before the caption is chosen.
                            TB_ZL34.Text = ZDYap34
                            TB_ZM34.Text = ZDYmz34
                            If ZDYmz34 <> "" Then
                                BT_Z34.Content = ZDYmz34
                            Else
                                Try
                                    ' A GetFileName exception leads to the Catch below and the
                                    ' full path.
                                    If Path.GetFileName(TB_ZL34.Text) <> "" Then
                                        BT_Z34.Content = Path.GetFileName(TB_ZL34.Text)
                                    Else
                                        BT_Z34.Content = TB_ZL34.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z34.Content = TB_ZL34.Text
                                End Try

                            End If

                            ' IM_ZDY34 changes only if this returns.
                            IM_ZDY34.Source = GetIcon(ZDYap34)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap34
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap34
                                ' If this throws, slot 34 keeps its first-attempt values.
                                ZDY_LZ()
                                IM_ZDY34.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap34_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL34 switches to the rebuilt path.
                                TB_ZL34.Text = ZDYap34_2
                                If ZDYmz34 <> "" Then
                                    BT_Z34.Content = ZDYmz34
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap34_2) <> "" Then
                                            BT_Z34.Content = Path.GetFileName(ZDYap34_2)
                                        Else
                                            BT_Z34.Content = ZDYap34_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z34.Content = ZDYap34_2
                                    End Try

                                End If

                                ' ZDYap34 replaced only after every fallback step succeeded.
                                ZDYap34 = ZDYap34_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 34: caption cleared.
                        BT_Z34.Content = ""
                        ' Faded to 0.2; not restored here.
                        BT_Z34.Opacity = 0.2
                    End If

                End If

                ' Slot 35: ChildNodes(34), expected 35. A 34-entry file ends loading here.
                i35 += xmlRoot.ChildNodes(xmlsz + 34).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 35 loads slot 35.
                If i35 = 35 Then
                    ZDY_gx35 = ZDY_gx35 + xmlRoot.ChildNodes(xmlsz + 34).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm35 = ZDY_zm35 + xmlRoot.ChildNodes(xmlsz + 34).ChildNodes(2).InnerText + vbCrLf
                    ' Only CR-LF pairs are removed from the path.
                    ZDYap35 = Replace(ZDY_gx35, vbCrLf, "")
                    ZDYmz35 = Replace(ZDY_zm35, vbCrLf, "")
                    ' A path of spaces passes this test and is loaded.
                    If ZDYap35 <> "" Then
                        Try
                            TB_ZL35.Text = ZDYap35
                            TB_ZM35.Text = ZDYmz35
                            ' A stored name wins over the path.
                            If ZDYmz35 <> "" Then
                                BT_Z35.Content = ZDYmz35
                            Else
                                Try
                                    ' Example: "L:\Apps\" gives "" and the full path is shown.
                                    If Path.GetFileName(TB_ZL35.Text) <> "" Then
                                        BT_Z35.Content = Path.GetFileName(TB_ZL35.Text)
                                    Else
                                        BT_Z35.Content = TB_ZL35.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z35.Content = TB_ZL35.Text
                                End Try

                            End If

                            ' GetIcon runs after the captions are set.
                            IM_ZDY35.Source = GetIcon(ZDYap35)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap35
                                ' ZDY_ZDYZ1 is read only after this returns.
                                ZDY_LZ()
                                IM_ZDY35.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above.
                                ZDYap35_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL35.Text = ZDYap35_2
                                If ZDYmz35 <> "" Then
                                    BT_Z35.Content = ZDYmz35
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap35_2) <> "" Then
                                            BT_Z35.Content = Path.GetFileName(ZDYap35_2)
                                        Else
                                            BT_Z35.Content = ZDYap35_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z35.Content = ZDYap35_2
                                    End Try

                                End If

                                ' ZDYap35 equals ZDYap35_2 after this.
                                ZDYap35 = ZDYap35_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 35: caption cleared.
                        BT_Z35.Content = ""
                        BT_Z35.Opacity = 0.2
                    End If

                End If

                ' Slot 36 reads index 35 and expects 36; slots run in order, so an earlier failure
                ' already skipped it.
                i36 += xmlRoot.ChildNodes(xmlsz + 35).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 36 untouched.
                If i36 = 36 Then
                    ZDY_gx36 = ZDY_gx36 + xmlRoot.ChildNodes(xmlsz + 35).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm36 = ZDY_zm36 + xmlRoot.ChildNodes(xmlsz + 35).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap36 and ZDYmz36 persist after the handler returns.
                    ZDYap36 = Replace(ZDY_gx36, vbCrLf, "")
                    ZDYmz36 = Replace(ZDY_zm36, vbCrLf, "")
                    If ZDYap36 <> "" Then
                        Try
                            ' Text boxes filled only on the non-empty branch.
                            TB_ZL36.Text = ZDYap36
                            TB_ZM36.Text = ZDYmz36
                            If ZDYmz36 <> "" Then
                                BT_Z36.Content = ZDYmz36
                            Else
                                Try
                                    ' Caption from TB_ZL36's last segment when no name is stored.
                                    If Path.GetFileName(TB_ZL36.Text) <> "" Then
                                        BT_Z36.Content = Path.GetFileName(TB_ZL36.Text)
                                    Else
                                        BT_Z36.Content = TB_ZL36.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z36.Content = TB_ZL36.Text
                                End Try

                            End If

                            ' A throw here sends slot 36 to the fallback.
                            IM_ZDY36.Source = GetIcon(ZDYap36)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap36
                                ' ZDY_LZ throwing leaves slot 36 unchanged.
                                ZDY_LZ()
                                IM_ZDY36.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap36_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL36 now holds the rebuilt path.
                                TB_ZL36.Text = ZDYap36_2
                                If ZDYmz36 <> "" Then
                                    BT_Z36.Content = ZDYmz36
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap36_2) <> "" Then
                                            BT_Z36.Content = Path.GetFileName(ZDYap36_2)
                                        Else
                                            BT_Z36.Content = ZDYap36_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z36.Content = ZDYap36_2
                                    End Try

                                End If

                                ' ZDYap36 changes only after a complete fallback.
                                ZDYap36 = ZDYap36_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 36: caption cleared, image untouched.
                        BT_Z36.Content = ""
                        BT_Z36.Opacity = 0.2
                    End If

                End If

                ' Slot 37 reads ChildNodes(36); "37" gives i37 = 37.
                i37 += xmlRoot.ChildNodes(xmlsz + 36).ChildNodes(0).InnerText + vbCrLf
                ' Only an exact 37 loads slot 37.
                If i37 = 37 Then
                    ZDY_gx37 = ZDY_gx37 + xmlRoot.ChildNodes(xmlsz + 36).ChildNodes(1).InnerText + vbCrLf
                    ' An entry with two children throws here and skips slots 37 to 50.
                    ZDY_zm37 = ZDY_zm37 + xmlRoot.ChildNodes(xmlsz + 36).ChildNodes(2).InnerText + vbCrLf
                    ZDYap37 = Replace(ZDY_gx37, vbCrLf, "")
                    ZDYmz37 = Replace(ZDY_zm37, vbCrLf, "")
                    ' The cleaned path decides between filling and dimming.
                    If ZDYap37 <> "" Then
                        Try
                            TB_ZL37.Text = ZDYap37
                            TB_ZM37.Text = ZDYmz37
                            ' Name first for the caption.
                            If ZDYmz37 <> "" Then
                                BT_Z37.Content = ZDYmz37
                            Else
                                Try
                                    ' GetFileName does not check that the file exists.
                                    If Path.GetFileName(TB_ZL37.Text) <> "" Then
                                        BT_Z37.Content = Path.GetFileName(TB_ZL37.Text)
                                    Else
                                        BT_Z37.Content = TB_ZL37.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z37.Content = TB_ZL37.Text
                                End Try

                            End If

                            ' IM_ZDY37.Source is set only when this returns.
                            IM_ZDY37.Source = GetIcon(ZDYap37)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap37
                                ' If this throws, slot 37 keeps the first attempt's values.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL37 changes.
                                IM_ZDY37.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap37_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL37.Text = ZDYap37_2
                                If ZDYmz37 <> "" Then
                                    BT_Z37.Content = ZDYmz37
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap37_2) <> "" Then
                                            BT_Z37.Content = Path.GetFileName(ZDYap37_2)
                                        Else
                                            BT_Z37.Content = ZDYap37_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z37.Content = ZDYap37_2
                                    End Try

                                End If

                                ' ZDYap37 replaced only after every fallback step succeeded.
                                ZDYap37 = ZDYap37_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 37: caption cleared.
                        BT_Z37.Content = ""
                        ' Faded to 0.2; IsEnabled not changed.
                        BT_Z37.Opacity = 0.2
                    End If

                End If

                ' Slot 38 reads index 37 and expects 38. Non-numeric text here ends loading for
                ' slots 38 to 50.
                i38 += xmlRoot.ChildNodes(xmlsz + 37).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 38 keeps its earlier state.
                If i38 = 38 Then
                    ZDY_gx38 = ZDY_gx38 + xmlRoot.ChildNodes(xmlsz + 37).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm38 = ZDY_zm38 + xmlRoot.ChildNodes(xmlsz + 37).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap38 keeps the cleaned path after the handler returns.
                    ZDYap38 = Replace(ZDY_gx38, vbCrLf, "")
                    ZDYmz38 = Replace(ZDY_zm38, vbCrLf, "")
                    If ZDYap38 <> "" Then
                        Try
                            ' TB_ZL38 is written first, since the caption fallback reads it.
                            TB_ZL38.Text = ZDYap38
                            TB_ZM38.Text = ZDYmz38
                            If ZDYmz38 <> "" Then
                                BT_Z38.Content = ZDYmz38
                            Else
                                Try
                                    ' Example: "M:\Bin\run.bat" gives "run.bat".
                                    If Path.GetFileName(TB_ZL38.Text) <> "" Then
                                        BT_Z38.Content = Path.GetFileName(TB_ZL38.Text)
                                    Else
                                        BT_Z38.Content = TB_ZL38.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z38.Content = TB_ZL38.Text
                                End Try

                            End If

                            ' A throw here starts the fallback for slot 38.
                            IM_ZDY38.Source = GetIcon(ZDYap38)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap38
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap38
                                ' ZDY_LZ throwing leaves slot 38 unchanged.
                                ZDY_LZ()
                                IM_ZDY38.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap38_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL38 switches to the rebuilt path.
                                TB_ZL38.Text = ZDYap38_2
                                If ZDYmz38 <> "" Then
                                    BT_Z38.Content = ZDYmz38
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap38_2) <> "" Then
                                            BT_Z38.Content = Path.GetFileName(ZDYap38_2)
                                        Else
                                            BT_Z38.Content = ZDYap38_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z38.Content = ZDYap38_2
                                    End Try

                                End If

                                ' ZDYap38 equals ZDYap38_2 after this.
                                ZDYap38 = ZDYap38_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 38: caption cleared; text boxes keep earlier text.
                        BT_Z38.Content = ""
                        BT_Z38.Opacity = 0.2
                    End If

                End If

                ' Slot 39: ChildNodes(38), expected 39. A 38-entry file ends loading here.
                i39 += xmlRoot.ChildNodes(xmlsz + 38).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 39 loads slot 39.
                If i39 = 39 Then
                    ZDY_gx39 = ZDY_gx39 + xmlRoot.ChildNodes(xmlsz + 38).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm39 = ZDY_zm39 + xmlRoot.ChildNodes(xmlsz + 38).ChildNodes(2).InnerText + vbCrLf
                    ' Every CR-LF pair is removed; other characters stay.
                    ZDYap39 = Replace(ZDY_gx39, vbCrLf, "")
                    ZDYmz39 = Replace(ZDY_zm39, vbCrLf, "")
                    ' An empty path dims slot 39.
                    If ZDYap39 <> "" Then
                        Try
                            TB_ZL39.Text = ZDYap39
                            TB_ZM39.Text = ZDYmz39
                            ' A stored name is used as the caption.
                            If ZDYmz39 <> "" Then
                                BT_Z39.Content = ZDYmz39
                            Else
                                Try
                                    ' Caption from the last path segment when no name is stored.
                                    If Path.GetFileName(TB_ZL39.Text) <> "" Then
                                        BT_Z39.Content = Path.GetFileName(TB_ZL39.Text)
                                    Else
                                        BT_Z39.Content = TB_ZL39.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z39.Content = TB_ZL39.Text
                                End Try

                            End If

                            ' GetIcon is the last step of the first attempt.
                            IM_ZDY39.Source = GetIcon(ZDYap39)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap39
                                ' ZDY_ZDYZ1 is read only after this returns.
                                ZDY_LZ()
                                IM_ZDY39.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above.
                                ZDYap39_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL39.Text = ZDYap39_2
                                If ZDYmz39 <> "" Then
                                    BT_Z39.Content = ZDYmz39
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap39_2) <> "" Then
                                            BT_Z39.Content = Path.GetFileName(ZDYap39_2)
                                        Else
                                            BT_Z39.Content = ZDYap39_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z39.Content = ZDYap39_2
                                    End Try

                                End If

                                ' ZDYap39 replaced only after a complete fallback.
                                ZDYap39 = ZDYap39_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 39: caption cleared.
                        BT_Z39.Content = ""
                        ' Faded to 0.2; not restored in this method.
                        BT_Z39.Opacity = 0.2
                    End If

                End If

                ' Slot 40 reads index 39 and expects 40.
                i40 += xmlRoot.ChildNodes(xmlsz + 39).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 40 as it was.
                If i40 = 40 Then
                    ZDY_gx40 = ZDY_gx40 + xmlRoot.ChildNodes(xmlsz + 39).ChildNodes(1).InnerText + vbCrLf
                    ' A missing third child throws here and stops loading for slots 40 to 50.
                    ZDY_zm40 = ZDY_zm40 + xmlRoot.ChildNodes(xmlsz + 39).ChildNodes(2).InnerText + vbCrLf
                    ZDYap40 = Replace(ZDY_gx40, vbCrLf, "")
                    ZDYmz40 = Replace(ZDY_zm40, vbCrLf, "")
                    ' The check uses the cleaned path.
                    If ZDYap40 <> "" Then
                        Try
                            TB_ZL40.Text = ZDYap40
                            TB_ZM40.Text = ZDYmz40
                            ' Name wins over the path.
                            If ZDYmz40 <> "" Then
                                BT_Z40.Content = ZDYmz40
                            Else
                                Try
                                    ' A GetFileName exception leads to the Catch below and the
                                    ' full path.
                                    If Path.GetFileName(TB_ZL40.Text) <> "" Then
                                        BT_Z40.Content = Path.GetFileName(TB_ZL40.Text)
                                    Else
                                        BT_Z40.Content = TB_ZL40.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z40.Content = TB_ZL40.Text
                                End Try

                            End If

                            ' IM_ZDY40 changes only if this returns.
                            IM_ZDY40.Source = GetIcon(ZDYap40)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap40
                                ' If ZDY_LZ throws, slot 40 keeps its first-attempt values.
                                ZDY_LZ()
                                IM_ZDY40.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap40_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL40 now shows the rebuilt path.
                                TB_ZL40.Text = ZDYap40_2
                                If ZDYmz40 <> "" Then
                                    BT_Z40.Content = ZDYmz40
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap40_2) <> "" Then
                                            BT_Z40.Content = Path.GetFileName(ZDYap40_2)
                                        Else
                                            BT_Z40.Content = ZDYap40_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z40.Content = ZDYap40_2
                                    End Try

                                End If

                                ' ZDYap40 equals ZDYap40_2 after this.
                                ZDYap40 = ZDYap40_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 40: caption cleared, image untouched.
                        BT_Z40.Content = ""
                        BT_Z40.Opacity = 0.2
                    End If

                End If

                ' Slot 41 reads ChildNodes(40); "41" gives i41 = 41 and loads the slot.
                i41 += xmlRoot.ChildNodes(xmlsz + 40).ChildNodes(0).InnerText + vbCrLf
                ' Only an exact 41 loads slot 41.
                If i41 = 41 Then
                    ZDY_gx41 = ZDY_gx41 + xmlRoot.ChildNodes(xmlsz + 40).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm41 = ZDY_zm41 + xmlRoot.ChildNodes(xmlsz + 40).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap41 and ZDYmz41 persist after the handler returns.
                    ZDYap41 = Replace(ZDY_gx41, vbCrLf, "")
                    ZDYmz41 = Replace(ZDY_zm41, vbCrLf, "")
                    ' A path of spaces passes this test.
                    If ZDYap41 <> "" Then
                        Try
                            TB_ZL41.Text = ZDYap41
                            TB_ZM41.Text = ZDYmz41
                            ' Name first for the caption.
                            If ZDYmz41 <> "" Then
                                BT_Z41.Content = ZDYmz41
                            Else
                                Try
                                    ' Example: "N:\Share\" gives "" and the full path is shown.
                                    If Path.GetFileName(TB_ZL41.Text) <> "" Then
                                        BT_Z41.Content = Path.GetFileName(TB_ZL41.Text)
                                    Else
                                        BT_Z41.Content = TB_ZL41.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z41.Content = TB_ZL41.Text
                                End Try

                            End If

                            ' A throw here leaves the earlier caption until the fallback replaces
                            ' it.
                            IM_ZDY41.Source = GetIcon(ZDYap41)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap41
                                ' ZDY_LZ throwing leaves slot 41 unchanged.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL41 changes.
                                IM_ZDY41.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap41_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL41.Text = ZDYap41_2
                                If ZDYmz41 <> "" Then
                                    BT_Z41.Content = ZDYmz41
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap41_2) <> "" Then
                                            BT_Z41.Content = Path.GetFileName(ZDYap41_2)
                                        Else
                                            BT_Z41.Content = ZDYap41_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z41.Content = ZDYap41_2
                                    End Try

                                End If

                                ' ZDYap41 changes only after every fallback step succeeded.
                                ZDYap41 = ZDYap41_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 41: caption cleared.
                        BT_Z41.Content = ""
                        BT_Z41.Opacity = 0.2
                    End If

                End If

                ' Slot 42: ChildNodes(41), expected 42. A 41-entry file ends loading here.
                i42 += xmlRoot.ChildNodes(xmlsz + 41).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 42 is skipped.
                If i42 = 42 Then
                    ZDY_gx42 = ZDY_gx42 + xmlRoot.ChildNodes(xmlsz + 41).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm42 = ZDY_zm42 + xmlRoot.ChildNodes(xmlsz + 41).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap42 keeps the cleaned path after the handler ends.
                    ZDYap42 = Replace(ZDY_gx42, vbCrLf, "")
                    ZDYmz42 = Replace(ZDY_zm42, vbCrLf, "")
                    If ZDYap42 <> "" Then
                        Try
                            ' TB_ZL42 is written before the caption is chosen.
                            TB_ZL42.Text = ZDYap42
                            TB_ZM42.Text = ZDYmz42
                            If ZDYmz42 <> "" Then
                                BT_Z42.Content = ZDYmz42
                            Else
                                Try
                                    ' Caption from TB_ZL42's last segment when no name is stored.
                                    If Path.GetFileName(TB_ZL42.Text) <> "" Then
                                        BT_Z42.Content = Path.GetFileName(TB_ZL42.Text)
                                    Else
                                        BT_Z42.Content = TB_ZL42.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z42.Content = TB_ZL42.Text
                                End Try

                            End If

                            ' A throw here sends slot 42 to the fallback.
                            IM_ZDY42.Source = GetIcon(ZDYap42)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap42
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap42
                                ' If this throws, slot 42 keeps its first-attempt values.
                                ZDY_LZ()
                                IM_ZDY42.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap42_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL42 switches to the rebuilt path.
                                TB_ZL42.Text = ZDYap42_2
                                If ZDYmz42 <> "" Then
                                    BT_Z42.Content = ZDYmz42
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap42_2) <> "" Then
                                            BT_Z42.Content = Path.GetFileName(ZDYap42_2)
                                        Else
                                            BT_Z42.Content = ZDYap42_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z42.Content = ZDYap42_2
                                    End Try

                                End If

                                ' ZDYap42 replaced only after a complete fallback.
                                ZDYap42 = ZDYap42_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 42: caption cleared.
                        BT_Z42.Content = ""
                        ' Faded to 0.2; IsEnabled not changed.
                        BT_Z42.Opacity = 0.2
                    End If

                End If

                ' Slot 43 reads index 42 and expects 43. Non-numeric text here skips slots 43 to
                ' 50.
                i43 += xmlRoot.ChildNodes(xmlsz + 42).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 43 loads slot 43.
                If i43 = 43 Then
                    ZDY_gx43 = ZDY_gx43 + xmlRoot.ChildNodes(xmlsz + 42).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm43 = ZDY_zm43 + xmlRoot.ChildNodes(xmlsz + 42).ChildNodes(2).InnerText + vbCrLf
                    ' Only CR-LF pairs are stripped from the path.
                    ZDYap43 = Replace(ZDY_gx43, vbCrLf, "")
                    ZDYmz43 = Replace(ZDY_zm43, vbCrLf, "")
                    ' An empty path dims slot 43.
                    If ZDYap43 <> "" Then
                        Try
                            TB_ZL43.Text = ZDYap43
                            TB_ZM43.Text = ZDYmz43
                            ' A stored name wins over the path.
                            If ZDYmz43 <> "" Then
                                BT_Z43.Content = ZDYmz43
                            Else
                                Try
                                    ' GetFileName splits at the last separator without checking
                                    ' the disk.
                                    If Path.GetFileName(TB_ZL43.Text) <> "" Then
                                        BT_Z43.Content = Path.GetFileName(TB_ZL43.Text)
                                    Else
                                        BT_Z43.Content = TB_ZL43.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z43.Content = TB_ZL43.Text
                                End Try

                            End If

                            ' IM_ZDY43.Source is set only when GetIcon returns.
                            IM_ZDY43.Source = GetIcon(ZDYap43)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap43
                                ' ZDY_ZDYZ1 is read only after this returns.
                                ZDY_LZ()
                                IM_ZDY43.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above.
                                ZDYap43_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL43.Text = ZDYap43_2
                                If ZDYmz43 <> "" Then
                                    BT_Z43.Content = ZDYmz43
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap43_2) <> "" Then
                                            BT_Z43.Content = Path.GetFileName(ZDYap43_2)
                                        Else
                                            BT_Z43.Content = ZDYap43_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z43.Content = ZDYap43_2
                                    End Try

                                End If

                                ' ZDYap43 equals ZDYap43_2 after this.
                                ZDYap43 = ZDYap43_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 43: caption cleared; text boxes keep earlier text.
                        BT_Z43.Content = ""
                        BT_Z43.Opacity = 0.2
                    End If

                End If

                ' Slot 44 reads ChildNodes(43); "44" gives i44 = 44.
                i44 += xmlRoot.ChildNodes(xmlsz + 43).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 44 untouched.
                If i44 = 44 Then
                    ZDY_gx44 = ZDY_gx44 + xmlRoot.ChildNodes(xmlsz + 43).ChildNodes(1).InnerText + vbCrLf
                    ' An entry with two children throws here and ends loading for slots 44 to 50.
                    ZDY_zm44 = ZDY_zm44 + xmlRoot.ChildNodes(xmlsz + 43).ChildNodes(2).InnerText + vbCrLf
                    ZDYap44 = Replace(ZDY_gx44, vbCrLf, "")
                    ZDYmz44 = Replace(ZDY_zm44, vbCrLf, "")
                    ' The cleaned path decides between filling and dimming.
                    If ZDYap44 <> "" Then
                        Try
                            TB_ZL44.Text = ZDYap44
                            TB_ZM44.Text = ZDYmz44
                            ' Name first for the caption.
                            If ZDYmz44 <> "" Then
                                BT_Z44.Content = ZDYmz44
                            Else
                                Try
                                    ' Example: "O:\Tools\zip.exe" gives "zip.exe".
                                    If Path.GetFileName(TB_ZL44.Text) <> "" Then
                                        BT_Z44.Content = Path.GetFileName(TB_ZL44.Text)
                                    Else
                                        BT_Z44.Content = TB_ZL44.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z44.Content = TB_ZL44.Text
                                End Try

                            End If

                            ' GetIcon runs after the captions are set.
                            IM_ZDY44.Source = GetIcon(ZDYap44)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap44
                                ' ZDY_LZ throwing leaves slot 44 unchanged.
                                ZDY_LZ()
                                IM_ZDY44.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap44_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL44 now holds the rebuilt path.
                                TB_ZL44.Text = ZDYap44_2
                                If ZDYmz44 <> "" Then
                                    BT_Z44.Content = ZDYmz44
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap44_2) <> "" Then
                                            BT_Z44.Content = Path.GetFileName(ZDYap44_2)
                                        Else
                                            BT_Z44.Content = ZDYap44_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z44.Content = ZDYap44_2
                                    End Try

                                End If

                                ' ZDYap44 changes only after a complete fallback.
                                ZDYap44 = ZDYap44_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 44: caption cleared.
                        BT_Z44.Content = ""
                        ' Faded to 0.2; not restored here.
                        BT_Z44.Opacity = 0.2
                    End If

                End If

                ' Slot 45: ChildNodes(44), expected 45. A 44-entry file ends loading here.
                i45 += xmlRoot.ChildNodes(xmlsz + 44).ChildNodes(0).InnerText + vbCrLf
                ' Only an exact 45 loads slot 45.
                If i45 = 45 Then
                    ZDY_gx45 = ZDY_gx45 + xmlRoot.ChildNodes(xmlsz + 44).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm45 = ZDY_zm45 + xmlRoot.ChildNodes(xmlsz + 44).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap45 and ZDYmz45 persist after the handler returns.
                    ZDYap45 = Replace(ZDY_gx45, vbCrLf, "")
                    ZDYmz45 = Replace(ZDY_zm45, vbCrLf, "")
                    If ZDYap45 <> "" Then
                        Try
                            ' Text boxes are written only when the path is not empty.
                            TB_ZL45.Text = ZDYap45
                            TB_ZM45.Text = ZDYmz45
                            If ZDYmz45 <> "" Then
                                BT_Z45.Content = ZDYmz45
                            Else
                                Try
                                    ' A GetFileName exception leads to the Catch below and the
                                    ' full path.
                                    If Path.GetFileName(TB_ZL45.Text) <> "" Then
                                        BT_Z45.Content = Path.GetFileName(TB_ZL45.Text)
                                    Else
                                        BT_Z45.Content = TB_ZL45.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z45.Content = TB_ZL45.Text
                                End Try

                            End If

                            ' A throw here starts the fallback for slot 45.
                            IM_ZDY45.Source = GetIcon(ZDYap45)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap45
                                ' If this throws, slot 45 keeps the first attempt's values.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL45 changes.
                                IM_ZDY45.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap45_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL45.Text = ZDYap45_2
                                If ZDYmz45 <> "" Then
                                    BT_Z45.Content = ZDYmz45
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap45_2) <> "" Then
                                            BT_Z45.Content = Path.GetFileName(ZDYap45_2)
                                        Else
                                            BT_Z45.Content = ZDYap45_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z45.Content = ZDYap45_2
                                    End Try

                                End If

                                ' ZDYap45 replaced only after every fallback step succeeded.
                                ZDYap45 = ZDYap45_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 45: caption cleared, image untouched.
                        BT_Z45.Content = ""
                        BT_Z45.Opacity = 0.2
                    End If

                End If

                ' Slot 46 reads index 45 and expects 46.
                i46 += xmlRoot.ChildNodes(xmlsz + 45).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch: slot 46 keeps its earlier state.
                If i46 = 46 Then
                    ZDY_gx46 = ZDY_gx46 + xmlRoot.ChildNodes(xmlsz + 45).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm46 = ZDY_zm46 + xmlRoot.ChildNodes(xmlsz + 45).ChildNodes(2).InnerText + vbCrLf
                    ' Every CR-LF pair is removed from the path.
                    ZDYap46 = Replace(ZDY_gx46, vbCrLf, "")
                    ZDYmz46 = Replace(ZDY_zm46, vbCrLf, "")
                    ' A path of spaces is not empty and is loaded.
                    If ZDYap46 <> "" Then
                        Try
                            TB_ZL46.Text = ZDYap46
                            TB_ZM46.Text = ZDYmz46
                            ' A stored name is used as the caption.
                            If ZDYmz46 <> "" Then
                                BT_Z46.Content = ZDYmz46
                            Else
                                Try
                                    ' Caption from the last path segment when no name is stored.
                                    If Path.GetFileName(TB_ZL46.Text) <> "" Then
                                        BT_Z46.Content = Path.GetFileName(TB_ZL46.Text)
                                    Else
                                        BT_Z46.Content = TB_ZL46.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z46.Content = TB_ZL46.Text
                                End Try

                            End If

                            ' IM_ZDY46 changes only if this returns.
                            IM_ZDY46.Source = GetIcon(ZDYap46)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap46
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap46
                                ' ZDY_LZ throwing leaves slot 46 unchanged.
                                ZDY_LZ()
                                IM_ZDY46.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap46_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL46 switches to the rebuilt path.
                                TB_ZL46.Text = ZDYap46_2
                                If ZDYmz46 <> "" Then
                                    BT_Z46.Content = ZDYmz46
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap46_2) <> "" Then
                                            BT_Z46.Content = Path.GetFileName(ZDYap46_2)
                                        Else
                                            BT_Z46.Content = ZDYap46_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z46.Content = ZDYap46_2
                                    End Try

                                End If

                                ' ZDYap46 equals ZDYap46_2 after this.
                                ZDYap46 = ZDYap46_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 46: caption cleared.
                        BT_Z46.Content = ""
                        ' Faded to 0.2; IsEnabled not changed.
                        BT_Z46.Opacity = 0.2
                    End If

                End If

                ' Slot 47 reads ChildNodes(46); "47" gives i47 = 47. Non-numeric text here skips
                ' slots 47 to 50.
                i47 += xmlRoot.ChildNodes(xmlsz + 46).ChildNodes(0).InnerText + vbCrLf
                ' Only the value 47 loads slot 47.
                If i47 = 47 Then
                    ZDY_gx47 = ZDY_gx47 + xmlRoot.ChildNodes(xmlsz + 46).ChildNodes(1).InnerText + vbCrLf
                    ' A missing third child throws here.
                    ZDY_zm47 = ZDY_zm47 + xmlRoot.ChildNodes(xmlsz + 46).ChildNodes(2).InnerText + vbCrLf
                    ZDYap47 = Replace(ZDY_gx47, vbCrLf, "")
                    ZDYmz47 = Replace(ZDY_zm47, vbCrLf, "")
                    ' The check sees the cleaned path.
                    If ZDYap47 <> "" Then
                        Try
                            TB_ZL47.Text = ZDYap47
                            TB_ZM47.Text = ZDYmz47
                            ' Name wins over the path.
                            If ZDYmz47 <> "" Then
                                BT_Z47.Content = ZDYmz47
                            Else
                                Try
                                    ' Example: "P:\Docs\" gives "" and the full path is shown.
                                    If Path.GetFileName(TB_ZL47.Text) <> "" Then
                                        BT_Z47.Content = Path.GetFileName(TB_ZL47.Text)
                                    Else
                                        BT_Z47.Content = TB_ZL47.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z47.Content = TB_ZL47.Text
                                End Try

                            End If

                            ' GetIcon is the last step of the first attempt.
                            IM_ZDY47.Source = GetIcon(ZDYap47)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap47
                                ' ZDY_ZDYZ1 is read only after this returns.
                                ZDY_LZ()
                                IM_ZDY47.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ' Same expression as the GetIcon argument above.
                                ZDYap47_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL47.Text = ZDYap47_2
                                If ZDYmz47 <> "" Then
                                    BT_Z47.Content = ZDYmz47
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap47_2) <> "" Then
                                            BT_Z47.Content = Path.GetFileName(ZDYap47_2)
                                        Else
                                            BT_Z47.Content = ZDYap47_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z47.Content = ZDYap47_2
                                    End Try

                                End If

                                ' ZDYap47 changes only after a complete fallback.
                                ZDYap47 = ZDYap47_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 47: caption cleared; text boxes keep earlier text.
                        BT_Z47.Content = ""
                        BT_Z47.Opacity = 0.2
                    End If

                End If

                ' Slot 48 reads index 47 and expects 48. A 47-entry file ends loading here.
                i48 += xmlRoot.ChildNodes(xmlsz + 47).ChildNodes(0).InnerText + vbCrLf
                ' Mismatch leaves slot 48 as it was.
                If i48 = 48 Then
                    ZDY_gx48 = ZDY_gx48 + xmlRoot.ChildNodes(xmlsz + 47).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm48 = ZDY_zm48 + xmlRoot.ChildNodes(xmlsz + 47).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap48 keeps the cleaned path after the handler ends.
                    ZDYap48 = Replace(ZDY_gx48, vbCrLf, "")
                    ZDYmz48 = Replace(ZDY_zm48, vbCrLf, "")
                    If ZDYap48 <> "" Then
                        Try
                            ' TB_ZL48 is written first, since the caption fallback reads it.
                            TB_ZL48.Text = ZDYap48
                            TB_ZM48.Text = ZDYmz48
                            If ZDYmz48 <> "" Then
                                BT_Z48.Content = ZDYmz48
                            Else
                                Try
                                    ' GetFileName does not check that the file exists.
                                    If Path.GetFileName(TB_ZL48.Text) <> "" Then
                                        BT_Z48.Content = Path.GetFileName(TB_ZL48.Text)
                                    Else
                                        BT_Z48.Content = TB_ZL48.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z48.Content = TB_ZL48.Text
                                End Try

                            End If

                            ' A throw here sends slot 48 to the fallback.
                            IM_ZDY48.Source = GetIcon(ZDYap48)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap48
                                ' If ZDY_LZ throws, slot 48 keeps its first-attempt values.
                                ZDY_LZ()
                                IM_ZDY48.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap48_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL48 now shows the rebuilt path.
                                TB_ZL48.Text = ZDYap48_2
                                If ZDYmz48 <> "" Then
                                    BT_Z48.Content = ZDYmz48
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap48_2) <> "" Then
                                            BT_Z48.Content = Path.GetFileName(ZDYap48_2)
                                        Else
                                            BT_Z48.Content = ZDYap48_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z48.Content = ZDYap48_2
                                    End Try

                                End If

                                ' ZDYap48 replaced only after every fallback step succeeded.
                                ZDYap48 = ZDYap48_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 48: caption cleared.
                        BT_Z48.Content = ""
                        ' Faded to 0.2; not restored in this method.
                        BT_Z48.Opacity = 0.2
                    End If

                End If

                ' Slot 49: ChildNodes(48), expected 49.
                i49 += xmlRoot.ChildNodes(xmlsz + 48).ChildNodes(0).InnerText + vbCrLf
                ' Only an exact 49 loads slot 49.
                If i49 = 49 Then
                    ZDY_gx49 = ZDY_gx49 + xmlRoot.ChildNodes(xmlsz + 48).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm49 = ZDY_zm49 + xmlRoot.ChildNodes(xmlsz + 48).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap49 and ZDYmz49 persist after the handler returns.
                    ZDYap49 = Replace(ZDY_gx49, vbCrLf, "")
                    ZDYmz49 = Replace(ZDY_zm49, vbCrLf, "")
                    ' An empty path dims slot 49.
                    If ZDYap49 <> "" Then
                        Try
                            TB_ZL49.Text = ZDYap49
                            TB_ZM49.Text = ZDYmz49
                            ' Name first for the caption.
                            If ZDYmz49 <> "" Then
                                BT_Z49.Content = ZDYmz49
                            Else
                                Try
                                    ' Example: "Q:\Run\start.cmd" gives "start.cmd".
                                    If Path.GetFileName(TB_ZL49.Text) <> "" Then
                                        BT_Z49.Content = Path.GetFileName(TB_ZL49.Text)
                                    Else
                                        BT_Z49.Content = TB_ZL49.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z49.Content = TB_ZL49.Text
                                End Try

                            End If

                            ' IM_ZDY49.Source is set only when GetIcon returns.
                            IM_ZDY49.Source = GetIcon(ZDYap49)
                        Catch ex As Exception
                            Try
                                ZDY_ZDYap = ZDYap49
                                ' ZDY_LZ throwing leaves slot 49 unchanged.
                                ZDY_LZ()
                                ' Icon for the rebuilt path, fetched before TB_ZL49 changes.
                                IM_ZDY49.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap49_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                TB_ZL49.Text = ZDYap49_2
                                If ZDYmz49 <> "" Then
                                    BT_Z49.Content = ZDYmz49
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap49_2) <> "" Then
                                            BT_Z49.Content = Path.GetFileName(ZDYap49_2)
                                        Else
                                            BT_Z49.Content = ZDYap49_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z49.Content = ZDYap49_2
                                    End Try

                                End If

                                ' ZDYap49 equals ZDYap49_2 after this.
                                ZDYap49 = ZDYap49_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 50's neighbour, slot 49: caption cleared, image
                        ' untouched.
                        BT_Z49.Content = ""
                        BT_Z49.Opacity = 0.2
                    End If

                End If

                ' Slot 50, the last one, reads ChildNodes(49) and expects 50. Any further children
                ' of the root are never read.
                i50 += xmlRoot.ChildNodes(xmlsz + 49).ChildNodes(0).InnerText + vbCrLf
                ' A mismatch here ends the walk with slot 50 unchanged.
                If i50 = 50 Then

                    ' An entry with fewer than three children throws at the name read below, and
                    ' only slot 50 is lost.
                    ZDY_gx50 = ZDY_gx50 + xmlRoot.ChildNodes(xmlsz + 49).ChildNodes(1).InnerText + vbCrLf
                    ZDY_zm50 = ZDY_zm50 + xmlRoot.ChildNodes(xmlsz + 49).ChildNodes(2).InnerText + vbCrLf
                    ' ZDYap50 and ZDYmz50 persist after the handler returns.
                    ZDYap50 = Replace(ZDY_gx50, vbCrLf, "")
                    ZDYmz50 = Replace(ZDY_zm50, vbCrLf, "")

                    ' Empty path: dim slot 50; otherwise fill it.
                    If ZDYap50 <> "" Then
                        Try
                            ' TB_ZL50 is written before the caption is chosen, since the fallback
                            ' caption reads it.
                            TB_ZL50.Text = ZDYap50
                            TB_ZM50.Text = ZDYmz50
                            If ZDYmz50 <> "" Then
                                BT_Z50.Content = ZDYmz50
                            Else
                                Try
                                    ' Caption from TB_ZL50's last segment when no name is stored.
                                    If Path.GetFileName(TB_ZL50.Text) <> "" Then
                                        BT_Z50.Content = Path.GetFileName(TB_ZL50.Text)
                                    Else
                                        BT_Z50.Content = TB_ZL50.Text
                                    End If
                                Catch ex As Exception
                                    BT_Z50.Content = TB_ZL50.Text
                                End Try

                            End If

                            ' A throw here, or in the text box steps above, starts the fallback
                            ' for slot 50.
                            IM_ZDY50.Source = GetIcon(ZDYap50)
                        Catch ex As Exception
                            Try
                                ' ZDY_ZDYap is shared by every slot, so it must be set to ZDYap50
                                ' here, before ZDY_LZ. The result is joined to the executable's
                                ' folder with no separator added.
                                ZDY_ZDYap = ZDYap50
                                ' If this throws, slot 50 keeps its first-attempt values.
                                ZDY_LZ()
                                IM_ZDY50.Source = GetIcon(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1)
                                ZDYap50_2 = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c) & ZDY_ZDYZ1
                                ' TB_ZL50 now holds the rebuilt path.
                                TB_ZL50.Text = ZDYap50_2
                                If ZDYmz50 <> "" Then
                                    BT_Z50.Content = ZDYmz50
                                Else
                                    Try
                                        If Path.GetFileName(ZDYap50_2) <> "" Then
                                            BT_Z50.Content = Path.GetFileName(ZDYap50_2)
                                        Else
                                            BT_Z50.Content = ZDYap50_2
                                        End If
                                    Catch ex7 As Exception
                                        BT_Z50.Content = ZDYap50_2
                                    End Try

                                End If

                                ' ZDYap50 changes only after a fully successful fallback.
                                ZDYap50 = ZDYap50_2
                            Catch ex2 As Exception
                            End Try
                        End Try

                    Else
                        ' Empty path for slot 50: caption cleared; text boxes keep earlier text.
                        BT_Z50.Content = ""
                        ' Faded to 0.2; nothing in this method restores it.
                        BT_Z50.Opacity = 0.2
                    End If

                End If

            Catch ex As Exception
            End Try

        Catch ex As Exception
            ' Reached only when building the path or loading the file fails, not when a single
            ' slot fails. The message names the ZDY.xml file in the 自定义 folder, and no slot has
            ' been filled by then in this run.
            MsgBox("读取自定义配置文件错误！请检查""" & " ...\ 自定义 \ ZDY.xml ""文件是否缺失。")
            ' Bo_ZDY is set only on this path; this method never sets it back to False, and a
            ' partial load through the inner Catch leaves it unchanged.
            Bo_ZDY = True
        End Try

    End Sub

End Class
