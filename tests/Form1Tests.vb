' Drives Form1 as a user does, under a display (Xvfb in .ci/run).
Public Class Form1Tests
    ''' <summary>
    ''' Each inner array is the page sequence expected for one cmbLanguage index (0 is BIG5), in
    ''' visiting order; e.g. the second is FA–FE, 8E–A0, 81–8D, which is 5 + 19 + 13 = 37 pages, the
    ''' count Export_WritesOneBmpPerPage expects for index 1.
    ''' </summary>
    Private Shared ReadOnly Pages As String()() = {
        Range(&HA1, &HF9),
        Range(&HFA, &HFE).Concat(Range(&H8E, &HA0)).Concat(Range(&H81, &H8D)).ToArray(),
        Range(&H81, &HFE),
        Range(&HA1, &HF7)}

    Private Shared Function Range(first As Integer, last As Integer) As String()
        ' Hex gives uppercase digits without leading zeros, which is always two digits here
        ' because every value is at least &H81, so entries match the page label text, e.g. "A1".
        Return Enumerable.Range(first, last - first + 1).Select(Function(p) Hex(p)).ToArray()
    End Function

    Private Shared Function ShowForm() As Form1
        Dim form As New Form1()
        form.Show()
        form.txtFont.Text = "WenQuanYi Zen Hei"
        ' Lets the shown form handle its pending messages before a test reads or clicks it.
        Application.DoEvents()
        Return form
    End Function

    ' Reads the preview back from the screen and counts its dark pixels.
    Private Shared Function DarkPixels(form As Form1) As Integer
        Dim box = form.PictureBox
        Using shot As New Bitmap(box.Width, box.Height), g = Graphics.FromImage(shot)
            ' Copies what is actually on screen, so the preview must be visible and uncovered; a
            ' pixel counts as dark when its brightness is below 0.5.
            g.CopyFromScreen(box.PointToScreen(Point.Empty), Point.Empty, box.Size)
            Dim count = 0
            For x = 0 To shot.Width - 1
                For y = 0 To shot.Height - 1
                    If shot.GetPixel(x, y).GetBrightness() < 0.5 Then count += 1
                Next
            Next
            Return count
        End Using
    End Function

    ' Presses Export in a temporary working folder, closes the Done box, and returns the files.
    Private Shared Function Export(form As Form1) As String()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Dim before = Environment.CurrentDirectory
        ' The Done box blocks PerformClick, but while it pumps messages this timer ticks and
        ' closes every form other than the one under test.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        ' ToArray snapshots OpenForms first, because closing a
                                        ' form changes that collection during the loop.
                                        For Each other In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToArray()
                                            other.Close()
                                        Next
                                    End Sub
            closer.Start()
            Environment.CurrentDirectory = folder
            Try
                form.btnOutput.PerformClick()
            Finally
                ' Restored in Finally so a failing export does not leave later tests writing into
                ' this folder.
                Environment.CurrentDirectory = before
            End Try
        End Using
        ' Full paths, in no guaranteed order.
        Return IO.Directory.GetFiles(folder)
    End Function

    <Fact>
    Public Sub Start_OpensOnBig5PageA1()
        Using form = ShowForm()
            Assert.Equal("A1", form.lblPage.Text)
            Assert.Equal("BIG5", form.cmbLanguage.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Paint_DrawsThePageWithGridLinesWhileTicked()
        Using form = ShowForm()
            form.btnPaint.PerformClick()
            Dim withGrid = DarkPixels(form)
            form.chkGrid.Checked = False
            form.btnPaint.PerformClick()
            Dim withoutGrid = DarkPixels(form)
            ' The lower bound 1 requires the characters to be drawn; the upper bound requires the
            ' grid to add dark pixels.
            Assert.InRange(withoutGrid, 1, withGrid - 1)
        End Using
    End Sub

    <Fact>
    Public Sub NextAndPrev_FollowEachEncodingsOrderAndStopAtTheEnds()
        Using form = ShowForm()
            For language = 0 To 3
                form.cmbLanguage.SelectedIndex = language
                Dim seen As New List(Of String) From {form.lblPage.Text}
                Do
                    form.NextPage.PerformClick()
                    ' A label that no longer changes marks the last page.
                    If form.lblPage.Text = seen.Last() Then Exit Do
                    seen.Add(form.lblPage.Text)
                Loop
                Assert.Equal(Pages(language), seen)
                ' Walks back over every earlier page, and then one extra click on the first page
                ' must leave it there.
                For Each expected In Pages(language).Reverse().Skip(1).Concat({Pages(language)(0)})
                    form.PrevPage.PerformClick()
                    Assert.Equal(expected, form.lblPage.Text)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Encoding_GoesToTheFirstPageAndClearsThePreview()
        Using form = ShowForm()
            ' Starts from index 0 and visits 0 last, so each assignment really changes the
            ' selection.
            For Each language In {1, 2, 3, 0}
                form.btnPaint.PerformClick()
                form.cmbLanguage.SelectedIndex = language
                Assert.Equal(Pages(language)(0), form.lblPage.Text)
                ' Painting first makes the clearing observable; zero means no dark pixel remains.
                Assert.Equal(0, DarkPixels(form))
            Next
        End Using
    End Sub

    <Theory>
    <InlineData(0, 89, 200)>
    <InlineData(1, 37, 200)>
    <InlineData(2, 126, 240)>
    <InlineData(3, 87, 120)>
    Public Sub Export_WritesOneBmpPerPage(language As Integer, count As Integer, height As Integer)
        Using form = ShowForm()
            form.cmbLanguage.SelectedIndex = language
            Dim files = Export(form)
            Assert.Equal(count, files.Length)
            ' Both sides are sorted because GetFiles returns files in no set order.
            Assert.Equal(Pages(language).OrderBy(Function(p) p), files.Select(Function(f) IO.Path.GetFileNameWithoutExtension(f)).OrderBy(Function(p) p))
            For Each file In files
                Using bmp As New Bitmap(file)
                    Assert.Equal(New Size(320, height), bmp.Size)
                End Using
            Next
        End Using
    End Sub

    <Theory>
    <InlineData("txtFontSize", "big")>
    <InlineData("txtFontSize", "0")>
    <InlineData("txtGridSize", "0.4", "0")>
    <InlineData("txtLOffset", "21")>
    <InlineData("txtTOffset", "21")>
    Public Sub BadInput_LeavesExportWritingNoFile(field As String, text As String, Optional topOffset As String = "1")
        Using form = ShowForm()
            form.txtTOffset.Text = topOffset
            ' Controls(field) finds the control by name among the form's direct children.
            form.Controls(field).Text = text
            Assert.Empty(Export(form))
        End Using
    End Sub

    <Fact>
    Public Sub Quit_ClosesTheWindow()
        ' Not wrapped in Using, since Quit is expected to close and dispose the form.
        Dim form = ShowForm()
        form.Quit.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
