' Lets the user fill a series of text boxes with file paths, and routes menu and icon clicks to
' numbered methods by name. Each LB_ZLn mouse-up handler, for n from 1 to 50, opens a new
' OpenFileDialog. If the user confirms a file, the handler puts its full path into the matching
' TB_ZLn; if the user cancels, that box is left untouched. The handlers share no state beyond the
' text boxes they write. The last three handlers build a method name from a menu item's Tag or an
' image's Name and invoke it on this control through late binding, so every name they can build
' needs a matching method that takes no arguments.
Imports System.Windows.Controls
Imports System.Windows.Input
Imports Microsoft.Win32

Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Runs when the left mouse button is released over LB_ZL18, and the Handles clause is what
    ''' attaches it. It shows a modal open-file dialog and copies the chosen path into TB_ZL18.
    ''' Every other LB_ZLn handler here repeats these steps with its own text box, so a change to
    ''' this flow has to be made in all fifty copies.
    ''' </summary>
    Private Sub LB_ZL18_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL18.MouseLeftButtonUp
        ' A new dialog is built on each click, so this code sets no filter, title or starting
        ' folder and remembers nothing from an earlier pick.
        Dim open As New OpenFileDialog()
        ' Before the dialog is shown, FileName is an empty string, so ten_file starts empty and
        ' stays empty if the user cancels.
        Dim ten_file As String = open.FileName
        ' ShowDialog returns a nullable Boolean that is True only when the user confirms a file.
        ' False and Nothing both skip the branch, because If treats a Nothing comparison result as
        ' False.
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        ' This empty test keeps a cancel from clearing the box: after a dismissed dialog ten_file
        ' is still empty, so TB_ZL18 keeps its previous text.
        If ten_file <> "" Then
            ' Here open.FileName equals ten_file, the full path of the one selected file, for
            ' example C:\Data\input.txt. It replaces the box text rather than adding to it.
            TB_ZL18.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL19 in the same way; a cancelled dialog leaves TB_ZL19 as it was.
    ''' </summary>
    Private Sub LB_ZL19_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL19.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL19.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL20; the dialog is modal, so this handler does not return until the user closes
    ''' it.
    ''' </summary>
    Private Sub LB_ZL20_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL20.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL20.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL21; multiple selection is off by default, so FileName holds exactly one path.
    ''' </summary>
    Private Sub LB_ZL21_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL21.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL21.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL22; by default the dialog accepts only an existing file, so a confirmed path
    ''' names a file that existed when it was chosen.
    ''' </summary>
    Private Sub LB_ZL22_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL22.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL22.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL23; with no Filter set, the dialog lists every file type.
    ''' </summary>
    Private Sub LB_ZL23_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL23.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL23.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL24; Handles needs LB_ZL24 to be a WithEvents field, so renaming that element
    ''' breaks this binding at compile time.
    ''' </summary>
    Private Sub LB_ZL24_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL24.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL24.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL25; the path is kept only in the box, not in any field of this class.
    ''' </summary>
    Private Sub LB_ZL25_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL25.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL25.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL26 with a full path, drive and folders included, not just a file name.
    ''' </summary>
    Private Sub LB_ZL26_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL26.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL26.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL27; setting Text raises the box's TextChanged event when the new path differs
    ''' from the old text.
    ''' </summary>
    Private Sub LB_ZL27_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL27.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL27.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL28; on confirm, any text the user typed into the box by hand is replaced.
    ''' </summary>
    Private Sub LB_ZL28_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL28.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL28.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL29; the argument e is not read, so the position of the click on the element does
    ''' not matter.
    ''' </summary>
    Private Sub LB_ZL29_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL29.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL29.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL30; the dialog object is local and goes out of scope when the handler ends.
    ''' </summary>
    Private Sub LB_ZL30_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL30.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL30.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL31; cancelling keeps the earlier path, so the user can open the dialog just to
    ''' look without losing anything.
    ''' </summary>
    Private Sub LB_ZL31_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL31.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL31.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL32; choosing the same file again writes the same path back.
    ''' </summary>
    Private Sub LB_ZL32_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL32.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL32.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL33; two clicks in a row open two dialogs one after the other, each built from
    ''' scratch.
    ''' </summary>
    Private Sub LB_ZL33_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL33.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL33.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL34; only this box is written, and no neighbouring TB_ZL box is touched.
    ''' </summary>
    Private Sub LB_ZL34_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL34.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL34.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL35 with the same dialog defaults as every other picker here.
    ''' </summary>
    Private Sub LB_ZL35_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL35.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL35.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL36; the result depends only on what the user confirms in this dialog.
    ''' </summary>
    Private Sub LB_ZL36_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL36.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL36.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL37; False and Nothing from ShowDialog both leave TB_ZL37 unchanged.
    ''' </summary>
    Private Sub LB_ZL37_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL37.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL37.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL38; the element receives the path as plain text, and no check is made on it after
    ''' the dialog closes.
    ''' </summary>
    Private Sub LB_ZL38_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL38.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL38.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL39; a handler for LB_ZL39 that also names another element in its Handles clause
    ''' would write TB_ZL39 for both.
    ''' </summary>
    Private Sub LB_ZL39_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL39.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL39.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL40 with a single full path from the dialog.
    ''' </summary>
    Private Sub LB_ZL40_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL40.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL40.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL41; the text is written only after the dialog has closed.
    ''' </summary>
    Private Sub LB_ZL41_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL41.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL41.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL42; a cancelled dialog leaves TB_ZL42 as it was.
    ''' </summary>
    Private Sub LB_ZL42_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL42.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL42.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL43; no filter is set, so the dialog offers any file.
    ''' </summary>
    Private Sub LB_ZL43_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL43.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL43.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL44; the confirmed path overwrites the previous contents.
    ''' </summary>
    Private Sub LB_ZL44_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL44.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL44.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL45; this pairing of LB_ZL45 with TB_ZL45 is fixed in code, not worked out at run
    ''' time.
    ''' </summary>
    Private Sub LB_ZL45_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL45.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL45.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL46; a confirmed file always yields a non-empty path, so the empty test rejects
    ''' only a cancel.
    ''' </summary>
    Private Sub LB_ZL46_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL46.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL46.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL47 with the full path of the file the user confirms.
    ''' </summary>
    Private Sub LB_ZL47_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL47.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL47.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL48; the modal dialog blocks other input to the window until it closes.
    ''' </summary>
    Private Sub LB_ZL48_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL48.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL48.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL49 in the same way as LB_ZL18 fills TB_ZL18.
    ''' </summary>
    Private Sub LB_ZL49_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL49.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL49.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Fills TB_ZL50, the highest-numbered box; adding a box 51 means writing another copy of this
    ''' handler.
    ''' </summary>
    Private Sub LB_ZL50_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL50.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            TB_ZL50.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL1.
    ''' </summary>
    Private Sub LB_ZL1_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL1.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' A confirmed path overwrites TB_ZL1, including any text typed there by hand.
            TB_ZL1.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL2.
    ''' </summary>
    Private Sub LB_ZL2_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL2.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' TB_ZL2 changes only when the dialog returned True.
            TB_ZL2.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL3.
    ''' </summary>
    Private Sub LB_ZL3_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL3.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' The path written to TB_ZL3 includes the drive and folders.
            TB_ZL3.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL4.
    ''' </summary>
    Private Sub LB_ZL4_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL4.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' TB_ZL4 keeps its previous text when the user cancels.
            TB_ZL4.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL5.
    ''' </summary>
    Private Sub LB_ZL5_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL5.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' TB_ZL5 receives exactly one path, because multiple selection is off.
            TB_ZL5.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL6.
    ''' </summary>
    Private Sub LB_ZL6_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL6.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' Setting TB_ZL6.Text raises its TextChanged event when the value differs.
            TB_ZL6.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL7.
    ''' </summary>
    Private Sub LB_ZL7_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL7.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' TB_ZL7 gets the path only after the modal dialog has closed.
            TB_ZL7.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL8.
    ''' </summary>
    Private Sub LB_ZL8_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL8.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' Picking the same file again writes an identical path into TB_ZL8.
            TB_ZL8.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL9.
    ''' </summary>
    Private Sub LB_ZL9_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL9.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' The path lives only in TB_ZL9; no field keeps a copy.
            TB_ZL9.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL10.
    ''' </summary>
    Private Sub LB_ZL10_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL10.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' TB_ZL10 is the only box this handler writes.
            TB_ZL10.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL11.
    ''' </summary>
    Private Sub LB_ZL11_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL11.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' A confirmed path in TB_ZL11 named an existing file when it was chosen.
            TB_ZL11.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL12.
    ''' </summary>
    Private Sub LB_ZL12_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL12.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' TB_ZL12 is replaced, not appended to.
            TB_ZL12.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL13.
    ''' </summary>
    Private Sub LB_ZL13_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL13.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' TB_ZL13 is written from open.FileName, which matches ten_file here.
            TB_ZL13.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL14.
    ''' </summary>
    Private Sub LB_ZL14_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL14.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' Cancelling leaves TB_ZL14 unchanged.
            TB_ZL14.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL15.
    ''' </summary>
    Private Sub LB_ZL15_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL15.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' The full path goes into TB_ZL15.
            TB_ZL15.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL16.
    ''' </summary>
    Private Sub LB_ZL16_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL16.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' TB_ZL16 receives the single selected path.
            TB_ZL16.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the LB_ZL18 handler, writing only into TB_ZL17.
    ''' </summary>
    Private Sub LB_ZL17_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs) Handles LB_ZL17.MouseLeftButtonUp
        Dim open As New OpenFileDialog()
        Dim ten_file As String = open.FileName
        If open.ShowDialog() = True Then
            ten_file = open.FileName
        End If
        If ten_file <> "" Then
            ' TB_ZL17 changes only on a confirmed pick.
            TB_ZL17.Text = open.FileName
        End If
    End Sub

    ''' <summary>
    ''' The context menu of slot button n: 编辑 runs ZDY_Bn and 删除 runs ZDY_Dn, n being the
    ''' MenuItem's Tag.
    ''' </summary>
    Private Sub MI_ZDY_B_Click(sender As Object, e As Windows.RoutedEventArgs)
        ' Concatenation turns the Tag into part of a method name: a Tag of 3 gives ZDY_B3, which
        ' CallByName then invokes on this control with no arguments. Because sender is typed
        ' Object, reading Tag is itself late-bound. If no method of that name exists, the call
        ' fails at run time rather than at compile time, so renaming a ZDY_Bn method breaks its
        ' menu item only when that item is clicked.
        CallByName(Me, "ZDY_B" & sender.Tag, CallType.Method)
    End Sub

    ''' <summary>
    ''' Follows the same Tag convention as MI_ZDY_B_Click, so a pair of menu items can share one
    ''' Tag; a Tag of 7 here gives ZDY_D7. Neither handler has a Handles clause, so each runs only
    ''' for the menu items it is attached to.
    ''' </summary>
    Private Sub MI_ZDY_D_Click(sender As Object, e As Windows.RoutedEventArgs)
        ' A Nothing Tag concatenates as an empty string, which makes the target name just ZDY_D.
        CallByName(Me, "ZDY_D" & sender.Tag, CallType.Method)
    End Sub

    ''' <summary>
    ''' A click on icon IM_ZDYn does what a click on button BT_Zn does: ZDY_Zn.
    ''' </summary>
    Private Sub IM_ZDY_MouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs)
        ' Mid is 1-based and returns everything from the seventh character on, which skips the
        ' six-character prefix IM_ZDY. A sender named IM_ZDY12 yields 12 and calls ZDY_Z12. An
        ' image served by this handler must therefore be named IM_ZDY followed only by its number;
        ' a name of six characters or fewer gives an empty suffix and a call to ZDY_Z.
        CallByName(Me, "ZDY_Z" & Mid(sender.Name, 7), CallType.Method)
    End Sub
End Class
