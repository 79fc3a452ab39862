''' <summary>
''' Renders chart pages of double-byte characters as bitmaps, either in the picture box or saved as
''' BMP files. Each page fixes the first byte of a pair (the page number) and draws one glyph for
''' each second byte in a 16-column grid, decoding the pair with .NET's big5 or gbk encoding. The
''' combo box index in language selects the page range, the stepping rules in NextPage_Click and
''' PrevPage_Click, the rows drawn and the bitmap height. Every drawing path calls Check_Param
''' first, because Draw_Page converts the text boxes to numbers without checking them itself.
''' </summary>
Public Class Form1
    Dim Str As String
    ''' <summary>
    ''' Current page shown in lblPage and drawn by Paint; btnOutput_Click ignores it and loops over
    ''' the whole range for the language.
    ''' </summary>
    Dim b0 As Byte
    ''' <summary>
    ''' Decode buffer: b(0) is the page, b(1) the second byte, and b(2) stays 0 from Form1_Load and
    ''' is passed to GetString together with the pair.
    ''' </summary>
    Dim b(2) As Byte
    ''' <summary>
    ''' Class-level loop counters shared by the glyph loops and then reused by the grid-line loops
    ''' in Draw_Page.
    ''' </summary>
    Dim r As Integer
    Dim c As Integer
    Dim fontSize As Single
    Dim gridSize As Single
    Dim lOffset As Single
    Dim tOffset As Single
    ''' <summary>
    ''' Mirrors cmbLanguage.SelectedIndex; Draw_Page labels 0 big5, 1 hkscs and 2 gbk, and index 3
    ''' also decodes with gbk.
    ''' </summary>
    Dim language As Integer

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 161 displays as "A1" through Hex and is the first page of language 0.
        b0 = 161
        b(2) = 0
        language = 0
        ' If this raises SelectedIndexChanged, the handler sees language already 0 and leaves b0
        ' alone.
        cmbLanguage.SelectedIndex = 0
    End Sub

    Private Sub Paint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaint.Click
        ' An invalid parameter leaves the picture box as it is, so after a page step it stays
        ' blank.
        If (Not Check_Param()) Then
            Exit Sub
        End If
        Draw_Page(b0, False)
    End Sub

    Private Sub NextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextPage.Click
        Select Case language
            Case 0
                ' Language 0 steps through 161..249 and stops at the end without wrapping.
                If b0 < 249 Then
                    b0 += 1
                    lblPage.Text = Hex(b0)
                    ClearBox()
                    Paint_Click(sender, e)
                End If

            Case 1
                ' The pages are visited in a rotated order: 250..254, then 142..160, then
                ' 129..141, where it stops. For example, Next on 254 jumps to 142, and Next on 160
                ' jumps to 129.
                If b0 <> 141 Then
                    If b0 = 254 Then
                        b0 = 142
                    ElseIf b0 = 160 Then
                        b0 = 129
                    Else
                        b0 += 1
                    End If
                    lblPage.Text = Hex(b0)
                    ClearBox()
                    Paint_Click(sender, e)
                End If

            Case 2
                ' Language 2 covers 129..254, the widest range.
                If b0 < 254 Then
                    b0 += 1
                    lblPage.Text = Hex(b0)
                    ClearBox()
                    Paint_Click(sender, e)
                End If

            Case 3
                ' Language 3 covers 161..247.
                If b0 < 247 Then
                    b0 += 1
                    lblPage.Text = Hex(b0)
                    ClearBox()
                    Paint_Click(sender, e)
                End If

        End Select
    End Sub

    Private Sub PrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrevPage.Click
        Select Case language
            Case 0
                If b0 > 161 Then
                    b0 -= 1
                    lblPage.Text = Hex(b0)
                    ClearBox()
                    Paint_Click(sender, e)
                End If

            Case 1
                ' Reverses the NextPage order, so 142 goes back to 254 and 129 goes back to 160,
                ' and it stops at the starting page 250.
                If b0 <> 250 Then
                    If b0 = 142 Then
                        b0 = 254
                    ElseIf b0 = 129 Then
                        b0 = 160
                    Else
                        b0 -= 1
                    End If
                    lblPage.Text = Hex(b0)
                    ClearBox()
                    Paint_Click(sender, e)
                End If

            Case 2
                If b0 > 129 Then
                    b0 -= 1
                    lblPage.Text = Hex(b0)
                    ClearBox()
                    Paint_Click(sender, e)
                End If

            Case 3
                If b0 > 161 Then
                    b0 -= 1
                    lblPage.Text = Hex(b0)
                    ClearBox()
                    Paint_Click(sender, e)
                End If

        End Select
    End Sub

    Private Sub Quit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Quit.Click
        Me.Close()

    End Sub

    Private Sub cmbLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLanguage.SelectedIndexChanged
        ' Selecting the same index again keeps the current page instead of resetting it.
        If language <> cmbLanguage.SelectedIndex Then
            language = cmbLanguage.SelectedIndex
            Select Case language
                Case 0
                    b0 = 161
                Case 1
                    b0 = 250
                Case 2
                    b0 = 129
                Case 3
                    b0 = 161
            End Select
            ' Only clears the box and updates the label; the new page is not drawn until Paint or
            ' a page step.
            ClearBox()
            lblPage.Text = Hex(b0)
        End If
    End Sub

    Private Sub ClearBox()
        ' Output drawn through CreateGraphics is not kept by the control, so a later repaint of
        ' the PictureBox can replace it.
        Dim g As Graphics = PictureBox.CreateGraphics
        g.Clear(Color.White)
        g.Dispose()

    End Sub

    Private Sub btnOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutput.Click
        Dim currentPage As Integer
        If (Not Check_Param()) Then
            Exit Sub
        End If
        ' Writes one file per page of the chosen language, matching the ranges the page buttons
        ' can reach.
        Select Case language
            Case 0
                For currentPage = 161 To 249
                    Draw_Page(currentPage, True)
                Next
            Case 1
                For currentPage = 129 To 160
                    Draw_Page(currentPage, True)
                Next
                For currentPage = 250 To 254
                    Draw_Page(currentPage, True)
                Next
            Case 2
                For currentPage = 129 To 254
                    Draw_Page(currentPage, True)
                Next
            Case 3
                For currentPage = 161 To 247
                    Draw_Page(currentPage, True)
                Next
        End Select
        MsgBox("Done! Change output to 1-bit BMP before editing!")

    End Sub

    ''' <summary>
    ''' Returns False if Convert.ToSingle throws on non-numeric text, if the font size is not above
    ''' 0, if the grid size rounds (as CInt in Draw_Page) to 0 or less, or if an offset exceeds the
    ''' grid size. Negative offsets, like the default -2, pass.
    ''' </summary>
    Private Function Check_Param() As Boolean
        Try
            If Convert.ToSingle(txtFontSize.Text) <= 0 Then
                Check_Param = False
                Exit Function
            End If
            If CInt(Convert.ToSingle(txtGridSize.Text)) <= 0 Then
                Check_Param = False
                Exit Function
            End If
            If Convert.ToSingle(txtLOffset.Text) > Convert.ToSingle(txtGridSize.Text) Then
                Check_Param = False
                Exit Function
            End If
            If Convert.ToSingle(txtTOffset.Text) > Convert.ToSingle(txtGridSize.Text) Then
                Check_Param = False
                Exit Function
            End If

        Catch ex As Exception
            Check_Param = False
            Exit Function
        End Try
        Check_Param = True

    End Function

    Private Sub Draw_Page(ByVal page As Integer, ByVal outputFile As Boolean)
        ' Implicit String-to-Single conversions that throw on non-numeric text; Check_Param has
        ' rejected such input before this runs.
        lOffset = txtLOffset.Text
        tOffset = txtTOffset.Text
        gridSize = txtGridSize.Text

        Dim g As Graphics
        Dim bmp As Bitmap
        Dim drawFont As Font

        Select Case language
            Case 0 ' big5
                ' The bitmap size uses the rounded grid size, while cell positions use the
                ' unrounded one. For example, grid 16 gives 256x160 here, and 15.6 gives 256 wide
                ' with cells 15.6 apart.
                bmp = New Bitmap(16 * CInt(gridSize), 10 * CInt(gridSize))
            Case 1 ' hkscs
                bmp = New Bitmap(16 * CInt(gridSize), 10 * CInt(gridSize))
            Case 2 ' gbk
                bmp = New Bitmap(16 * CInt(gridSize), 12 * CInt(gridSize))
            Case Else
                bmp = New Bitmap(16 * CInt(gridSize), 6 * CInt(gridSize))
        End Select

        g = Graphics.FromImage(bmp)
        ' The font size is in pixels, converted implicitly from the text box.
        drawFont = New Font(txtFont.Text, txtFontSize.Text, FontStyle.Regular, GraphicsUnit.Pixel)
        ' Turns off anti-aliasing so glyph pixels are pure black on white.
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit

        ' Callers pass only 129..254, so the page fits in a Byte.
        b(0) = page
        g.Clear(Color.White)

        Select Case language
            Case 0, 1 ' big5, hkscs
                ' Second bytes 0x40..0x7E go to output rows 0..3; 0x7F is skipped, leaving a blank
                ' cell.
                For r = 4 To 7
                    For c = 0 To 15
                        b(1) = r * 16 + c
                        If b(1) <> &H7F Then
                            Str = System.Text.Encoding.GetEncoding("big5").GetString(b)
                            g.DrawString(Str, drawFont, Brushes.Black, c * gridSize + lOffset, (r - 4) * gridSize + tOffset)
                        End If
                    Next
                Next
                For r = 10 To 15
                    For c = 0 To 15
                        b(1) = r * 16 + c
                        If (b(1) <> &HA0) And (b(1) <> &HFF) Then
                            Str = System.Text.Encoding.GetEncoding("big5").GetString(b)
                            ' Subtracting 6 puts the 0xA0 row directly below the four earlier
                            ' rows. For example, byte 0xA5 has r=10 and c=5, so it is drawn at
                            ' x=5*grid+lOffset and y=4*grid+tOffset.
                            g.DrawString(Str, drawFont, Brushes.Black, c * gridSize + lOffset, (r - 6) * gridSize + tOffset)
                        End If
                    Next
                Next

            Case 2 ' gbk
                ' All twelve rows 0x40..0xFF are drawn, skipping only 0x7F and 0xFF, which fills
                ' the 12-row bitmap.
                For r = 4 To 15
                    For c = 0 To 15
                        b(1) = r * 16 + c
                        If (b(1) <> &H7F) And (b(1) <> &HFF) Then
                            Str = System.Text.Encoding.GetEncoding("gbk").GetString(b)
                            g.DrawString(Str, drawFont, Brushes.Black, c * gridSize + lOffset, (r - 4) * gridSize + tOffset)
                        End If
                    Next
                Next

            Case 3
                ' Only second bytes 0xA1..0xFE are drawn, shifted up by 10 rows into the 6-row
                ' bitmap.
                For r = 10 To 15
                    For c = 0 To 15
                        b(1) = r * 16 + c
                        If (b(1) <> &HA0) And (b(1) <> &HFF) Then
                            Str = System.Text.Encoding.GetEncoding("gbk").GetString(b)
                            g.DrawString(Str, drawFont, Brushes.Black, c * gridSize + lOffset, (r - 10) * gridSize + tOffset)
                        End If
                    Next
                Next

        End Select

        If chkGrid.Checked Then
            ' Lines are always drawn for 12 rows, so for 10- or 6-row bitmaps the extra lines fall
            ' below the image and do not show. Each cell is outlined on its first and last pixel;
            ' with grid 16 that gives lines at y=0 and 15, then 16 and 31, so neighbouring cells
            ' show a two-pixel border.
            For r = 0 To 11
                g.DrawLine(Pens.Black, 0, r * gridSize, 16 * gridSize - 1, r * gridSize)
                g.DrawLine(Pens.Black, 0, (r + 1) * gridSize - 1, 16 * gridSize - 1, (r + 1) * gridSize - 1)
            Next

            For c = 0 To 15
                g.DrawLine(Pens.Black, c * gridSize, 0, c * gridSize, 12 * gridSize - 1)
                g.DrawLine(Pens.Black, (c + 1) * gridSize - 1, 0, (c + 1) * gridSize - 1, 12 * gridSize - 1)
            Next
        End If

        ' Only the drawing objects are released here; bmp is still needed for saving or display.
        g.Dispose()
        drawFont.Dispose()

        If outputFile Then
            ' The file is named from the page in hex, for example 161 gives "A1.bmp", and it is
            ' written to the current working directory. Bitmap(width, height) defaults to 32bpp
            ' ARGB, which is why the completion message asks for conversion to 1-bit.
            bmp.Save(Hex(page) & ".bmp", Drawing.Imaging.ImageFormat.Bmp)
        Else
            ' Preview draws the finished bitmap at the top-left of the picture box.
            g = PictureBox.CreateGraphics
            g.DrawImage(bmp, 0, 0)
            g.Dispose()
        End If
        bmp.Dispose()

    End Sub
End Class
