''' <summary>
''' Tests print mode: the preview of each side, resizing and how the scale is kept in tblCompany,
''' the three ways to abort, printing from the tabs to a PDF, and where the trial mark sits. PdfsNow
''' and NewPdf work as a pair. The folder is snapshot with PdfsNow before a print is clicked, and
''' that set is passed to NewPdf afterwards, which waits for a file that is not in it.
''' </summary>
Public Class PrintTests
    ''' <summary>
    ''' Printed PDFs are expected to appear in this folder under the user profile.
    ''' </summary>
    Private Shared ReadOnly PdfFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>Waits for the printer stand-in to write a PDF that was not in its folder before.</summary>
    Friend Shared Function NewPdf(ByVal before As HashSet(Of String)) As String
        ' The folder is polled every 250 ms for up to 30 s. A file counts only if it is new and
        ' over 5000 bytes, so a PDF still being written is passed over until it grows. An
        ' exception is thrown if none appears.
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < 30000
            If IO.Directory.Exists(PdfFolder) Then
                For Each pdf As String In IO.Directory.GetFiles(PdfFolder, "*.pdf")
                    If Not before.Contains(pdf) AndAlso New IO.FileInfo(pdf).Length > 5000 Then Return pdf
                Next
            End If
            Threading.Thread.Sleep(250)
        End While
        Throw New Exception("no new PDF in " & PdfFolder)
    End Function

    Friend Shared Function PdfsNow() As HashSet(Of String)
        ' A missing folder gives an empty set, so every PDF found later counts as new.
        If Not IO.Directory.Exists(PdfFolder) Then Return New HashSet(Of String)
        Return New HashSet(Of String)(IO.Directory.GetFiles(PdfFolder, "*.pdf"))
    End Function

    Public Sub PreviewOfEachSideShowsTheBadgeAtItsScaleWithTrialVersion()
        Dim f As Form1a = StartProgram()
        f.btn.PerformClick()
        Check(f.PanelPrint.Visible AndAlso Not f.TabControlMain.Visible, "print mode")
        Same(f.Panel2.Width, f.PanelPrint.Width, "front at scale 1")
        Same(f.lblFront7.Text, f.lblPrint7.Text, "front label copied")
        ' Child index 0 is the front of the panel's z-order, so the trial mark is drawn over the
        ' badge.
        Check(f.lblTrial.Visible AndAlso f.PanelPrint.Controls.GetChildIndex(f.lblTrial) = 0, "Trial Version in front")
        Check(f.btnSmaller.Enabled AndAlso f.BtnPrintModeAbort.Enabled, "print buttons on")
        f.MenuFilePrintPreviewBack.PerformClick()
        Same(f.Panel3.Width, f.PanelPrint.Width, "back at scale 1")
        Same(f.lblBack2.Text, f.lblPrint2.Text, "back labels copied")
        Check(f.lblTrial.Visible, "Trial Version on the back")
    End Sub

    Public Sub ResizingChangesThePreviewAndIsKept()
        Dim f As Form1a = StartProgram()
        f.btn.PerformClick()
        Dim width As Integer = f.PanelPrint.Width
        f.btnLarger.PerformClick()
        ' Size(+) multiplies by 1.1 and Smaller 50% halves: a 300 px preview becomes 330, then
        ' 165, each rounded by CInt.
        Same(CInt(width * 1.1), f.PanelPrint.Width, "Size(+)")
        RightClick(f.ContextMenuPrint, f.PanelPrint, f.MIPrintSmaller50)
        Same(CInt(width * 1.1 * 0.5), f.PanelPrint.Width, "Smaller 50%")
        Check(f.lblTrial.Visible, "Trial Version stays")
        f.btnDefault.PerformClick()
        ' Default Size stores PrintX as 337.5 over the front panel's width, which makes the
        ' preview 337.5 px wide.
        Same(337.5 / f.Panel2.Width, CDbl(Scalar("SELECT PrintX FROM tblCompany")), "Default Size is card size")
        f.btnSmaller.PerformClick()
        f = StartProgram(keepData:=True)
        f.btn.PerformClick()
        ' After Default, one Smaller gives 337.5 × 0.9 = 303.75, so after the restart the width
        ' must be 303 or 304 (within 1 px).
        Check(Math.Abs(337.5 * 0.9 - f.PanelPrint.Width) <= 1, "scale kept after a restart: " & f.PanelPrint.Width)
        ' At one size, each Refresh lays out each side's preview the same.
        Dim layout As Func(Of String) = Function() String.Join(" ", f.PanelPrint.Controls.Cast(Of Control)().Select(Function(c) c.Name & c.Bounds.ToString()))
        For Each side As Button In {f.btn, f.BtnBackCreditCard}
            side.PerformClick()
            Dim first As String = layout()
            f.btnRefresh.PerformClick()
            Same(first, layout(), side.Text & " refreshed")
        Next
    End Sub

    Public Sub AbortReturnsToTheTabs()
        Dim f As Form1a = StartProgram()
        ' Each abort route starts from a fresh entry into print mode and must restore the tabs,
        ' the summary check box and the search box.
        For Each abort As Action In {Sub() f.BtnPrintModeAbort.PerformClick(), Sub() f.MenuFileAbortPrint.PerformClick(),
                                     Sub() RightClick(f.ContextMenuPrint, f.PanelPrint, f.MIAbortPrint)}
            f.btn.PerformClick()
            abort()
            Check(f.TabControlMain.Visible AndAlso Not f.PanelPrint.Visible, "back to the tabs")
            Check(f.CheckBoxSummary.Checked AndAlso f.txtFind.Visible, "summary setting and search restored")
        Next
    End Sub

    Public Sub PrintingEachSideFromTheTabsWritesAPdfOfTheBadgeOnWhite()
        Dim f As Form1a = StartProgram()
        For Each print As MenuItem In {f.MenuFilePrintFront, f.MenuFilePrintBack}
            Dim before As HashSet(Of String) = PdfsNow()
            Answered.Clear()
            Answer(DialogResult.OK)
            print.PerformClick()
            Same("Print", String.Join("|", Answered), "print dialog")
            NewPdf(before)
            ' The screen copy that was printed: where the tabs' check box stands, it holds only white.
            Dim copy As Bitmap = CType(GetType(Form1a).GetField("Print_Image", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Bitmap)
            Dim box As Rectangle = f.CheckBoxSummary.Bounds
            For x As Integer = box.Left To box.Right - 1
                For y As Integer = box.Top To box.Bottom - 1
                    If copy.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then Throw New Exception(print.Text & ": the copy holds " & copy.GetPixel(x, y).ToString() & " at " & x & "," & y)
                Next
            Next
            Check(f.TabControlMain.Visible AndAlso f.CheckBoxSummary.Visible AndAlso f.CheckBoxSummary.Checked, "back to the tabs with the summary on")
        Next
    End Sub

    ''' <summary>
    ''' Default followed by Smaller leaves the scale at 0.9 of card size. The print dialog is then
    ''' cancelled, so only the mark's layout is checked.
    ''' </summary>
    Public Sub TrialVersionIsWholeAndCentredWhenPrintingBelowScaleOne()
        Dim f As Form1a = StartProgram()
        f.btn.PerformClick()
        f.btnDefault.PerformClick()
        f.btnSmaller.PerformClick()
        Answer(DialogResult.Cancel)
        f.btnPrintModePrintFront.PerformClick()
        ' Printing leaves the mark as it was at the screen copy.
        Dim mark As Rectangle = f.lblTrial.Bounds
        Check(f.PanelPrint.ClientRectangle.Contains(mark) AndAlso mark.Width >= f.lblTrial.PreferredWidth AndAlso mark.Height >= f.lblTrial.PreferredHeight, "mark whole: " & mark.ToString())
        ' Centred means the left and right margins match within 2 px: for example, a 303 px panel
        ' with a 101 px mark needs Left near 101.
        Check(Math.Abs(mark.Left * 2 + mark.Width - f.PanelPrint.Width) <= 2 AndAlso Math.Abs(mark.Top * 2 + mark.Height - f.PanelPrint.Height) <= 2, "mark centred: " & mark.ToString())
    End Sub
End Class
