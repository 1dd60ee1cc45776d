''' <summary>
''' Builds 32×32 black-and-white tile patterns, recolors them into swatches, and converts between
''' pattern IDs and numeric pattern codes. An ID is two characters, the column digit (0–7) then the
''' row digit (0–4). CreateImg picks a drawing routine from that pair. MakeSample parses an ID, gets
''' the tile from CreateImg, and repaints its black and white pixels with the caller's foreground
''' and optional background colors. GetPattern and GetID translate between IDs and the codes 1–8 and
''' 12–43 in both directions. No state is kept between calls, so the functions can be called in any
''' order.
''' </summary>
Module MI_Brush

    ''' <summary>
    ''' Returns a new 32×32 bitmap drawn only in pure black and pure white for the given column and
    ''' row. No return type is declared, so the result is typed Object and callers must cast it, as
    ''' MakeSample does with CType.
    ''' </summary>
    Public Function CreateImg(ByVal nCol As Short, ByVal nRow As Short)
        ' Many patterns below write past pixel 31, for example nX + 8 when nX is 24. SetPixel
        ' throws for those coordinates, and this handler resumes at the next statement, so
        ' off-edge writes are dropped and drawing continues. Without it the exception would reach
        ' the caller and the tile would be lost.
        On Error Resume Next

        Dim nX As Short
        Dim nY As Short
        Dim sID As String
        Dim bmp As Bitmap

        ' Concatenates the column and then the row as text, so column 3, row 1 gives "31". A
        ' column of 10 and a row of 0 would give "100", which matches no case.
        sID = String.Concat(nCol, nRow)

        ' Pixels are 24-bit RGB with no alpha. Every case paints only exact black or exact white,
        ' and MakeSample's exact color tests depend on that.
        bmp = New Bitmap(32, 32, Imaging.PixelFormat.Format24bppRgb)

        ' An ID that matches no case skips all drawing, and the bitmap is returned just as it was
        ' created.
        Select Case sID
           ' Draws a white field with two 2-pixel-wide vertical bars joined by a diagonal stroke.
           ' MakeSample overwrites this whole tile with white, so this drawing only shows through
           ' direct CreateImg calls.
           Case "00"

                'Brush Background Temp Col=0 Row=0
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                ' The bars cover columns 9–10 and 22–23 over rows 8 to 23.
                For nY = 8 To 23
                    bmp.SetPixel(9, nY, Color.Black)
                    bmp.SetPixel(10, nY, Color.Black)
                    bmp.SetPixel(22, nY, Color.Black)
                    bmp.SetPixel(23, nY, Color.Black)
                Next

                ' At nX = 10 the three writes land at (10,9), (10,11) and (11,11). The run ends at
                ' (21,20), (21,22) and (22,22), so the stroke joins the top of the left bar to the
                ' bottom of the right bar.
                For nX = 10 To 21
                    bmp.SetPixel(nX, nX - 1, Color.Black)
                    bmp.SetPixel(nX, nX + 1, Color.Black)
                    bmp.SetPixel(nX + 1, nX + 1, Color.Black)
                Next

            ' A solid black tile. In MakeSample every pixel becomes the foreground color.
            Case "10"
                'Brush Background Temp Col=1 Row=0
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                    Next
                Next

            ' Horizontal 1-pixel lines on rows 3, 11, 19 and 27, 8 rows apart, so they stay evenly
            ' spaced when the tile repeats.
            Case "20"
                For nX = 0 To 31
                    For nY = 0 To 31
                        If nY = 3 Or nY = 11 Or nY = 19 Or nY = 27 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                        Else
                            bmp.SetPixel(nX, nY, Color.White)
                        End If
                    Next
                Next

            ' Vertical 1-pixel lines on columns 7, 15, 23 and 31.
            Case "30"
                For nX = 0 To 31
                    For nY = 0 To 31
                        If nX = 7 Or nX = 15 Or nX = 23 Or nX = 31 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                        Else
                            bmp.SetPixel(nX, nY, Color.White)
                        End If
                    Next
                Next

            Case "40"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                ' Changing the loop variable inside For…Next is allowed in VB. With nX += 7 plus
                ' the implicit step of 1, cell origins fall at 0, 8, 16 and 24 on each axis. The
                ' inner For resets nY to 0 on every pass of nX.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        ' Each origin gets a 9-pixel run (nX+k, nY+k) for k = 0..8. Its last pixel
                        ' is the next cell's first, so the runs join into unbroken lines. At
                        ' origin (24,24), the write to (32,32) falls off the bitmap and is dropped
                        ' by the error handler.
                        bmp.SetPixel(nX + 8, nY + 8, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)

                        nY += 7
                    Next
                    nX += 7
                Next

                ' Mirrors the tile left to right, so lines that ran top-left to bottom-right now
                ' run top-right to bottom-left.
                bmp.RotateFlip(RotateFlipType.RotateNoneFlipX)

            ' The same 8-pixel diagonal lines as "40", left unmirrored so they run top-left to
            ' bottom-right.
            Case "50"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 8, nY + 8, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)

                        nY += 7
                    Next
                    nX += 7
                Next

            ' A pixel on any listed column or any listed row turns black. This gives a 1-pixel
            ' grid with an 8-pixel pitch, offset 3 from the edge.
            Case "60"
                For nX = 0 To 31
                    For nY = 0 To 31
                        If nX = 3 Or nX = 11 Or nX = 19 Or nX = 27 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                        ElseIf nY = 3 Or nY = 11 Or nY = 19 Or nY = 27 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                        Else
                            bmp.SetPixel(nX, nY, Color.White)

                        End If
                    Next
                Next

                'Brush Background Temp Col=7 Row=0
            Case "70"
                ' Cross-hatch: the white fill comes first, then diagonals, a mirror, and the same
                ' diagonals again.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                For nX = 0 To 31
                    For nY = 0 To 31
                        ' The first pass of diagonals is later mirrored into the opposite
                        ' direction.
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 8, nY + 8, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        nY += 7
                    Next
                    nX += 7
                Next
                ' The mirror must come between the two passes. Without it, the second pass would
                ' redraw the same lines and no cross would form.
                bmp.RotateFlip(RotateFlipType.RotateNoneFlipX)

                ' The second pass is drawn onto the mirrored image and adds top-left to
                ' bottom-right lines over the mirrored ones.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 8, nY + 8, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        nY += 7
                    Next
                    nX += 7
                Next
            ' Writes only white dots and does no background fill, so every other pixel keeps the
            ' bitmap's initial contents. Origins step 8 in x and 4 in y, and each gets a second
            ' dot at (+4,+2), for example (0,0) and (4,2). MakeSample inverts its color mapping
            ' for this case and for "11", "21" and "31".
            Case "01"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                        bmp.SetPixel(nX + 4, nY + 2, Color.White)
                        nY += 3
                    Next
                    nX += 7
                Next
            ' White dots on a 4×4 step, each origin paired with a dot at (+2,+2), for example
            ' (0,0) and (2,2).
            Case "11"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                        bmp.SetPixel(nX + 2, nY + 2, Color.White)

                        nY += 3
                    Next
                    nX += 3
                Next
            ' White dots stepping 4 in x and 2 in y, each with a partner at (+2,+1).
            Case "21"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                        bmp.SetPixel(nX + 2, nY + 1, Color.White)

                        nY += 1
                    Next
                    nX += 3
                Next
            ' Steps 2 on both axes with a partner at (+1,+1). This whitens one diagonal of every
            ' 2×2 block, making a checkerboard against the untouched pixels.
            Case "31"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                        bmp.SetPixel(nX + 1, nY + 1, Color.White)

                        nY += 1
                    Next
                    nX += 1
                Next
            ' The dot layout of "21" drawn in black on a white fill.
            Case "41"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 1, Color.Black)
                        nY += 1
                    Next
                    nX += 3
                Next
            ' The dot layout of "11" drawn in black on a white fill.
            Case "51"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        nY += 3
                    Next
                    nX += 3
                Next
            ' The dot layout of "01" drawn in black on a white fill.
            Case "61"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 2, Color.Black)
                        nY += 3
                    Next
                    nX += 7
                Next
            ' Black rows at 0, 7, 15 and 23. When the tile repeats, the gaps between lines are 7,
            ' 8, 8 and 9 pixels, the last running from 23 to the next tile's row 0.
            Case "71"
                For nX = 0 To 31
                    For nY = 0 To 31
                        If nY = 0 Or nY = 7 Or nY = 15 Or nY = 23 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                        Else
                            bmp.SetPixel(nX, nY, Color.White)
                        End If
                    Next
                Next

            Case "02"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                ' nX is never adjusted, so every column is visited. nY steps 8, and each hit
                ' blackens two rows, giving 2-pixel lines at rows 0–1, 8–9, 16–17 and 24–25.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX, nY + 1, Color.Black)
                        nY += 7
                    Next
                Next
            Case "12"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                ' nY steps 4 with one pixel per hit, giving 1-pixel lines on rows 0, 4, …, 28.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        nY += 3
                    Next
                Next
            Case "22"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                ' nY steps 4 and each hit blackens two rows (0–1, 4–5, and so on), so half of all
                ' rows are black.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX, nY + 1, Color.Black)
                        nY += 3
                    Next
                Next
            Case "32"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                ' nY steps 2, so every even row is black and every odd row stays white.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        nY += 1
                    Next
                Next
            ' Vertical 1-pixel lines at columns 4, 12, 20 and 28.
            Case "42"
                For nX = 0 To 31
                    For nY = 0 To 31
                        If nX = 4 Or nX = 12 Or nX = 20 Or nX = 28 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                        Else
                            bmp.SetPixel(nX, nY, Color.White)
                        End If
                    Next
                Next
            Case "52"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                ' The axes are swapped here: nY runs every row, while nX starts at 4 and steps 8.
                ' This gives 2-pixel columns at 4–5, 12–13, 20–21 and 28–29, and every write stays
                ' in range.
                For nY = 0 To 31
                    For nX = 4 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY, Color.Black)

                        nX += 7
                    Next
                Next
            Case "62"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                ' nX steps 4 across each row, giving vertical 1-pixel lines at columns 0, 4, …,
                ' 28.
                For nY = 0 To 31
                    For nX = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        nX += 3
                    Next
                Next

            Case "72"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                ' The same 4-pixel step with two pixels per hit, giving columns 0–1, 4–5, … 28–29.
                For nY = 0 To 31
                    For nX = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY, Color.Black)
                        nX += 3
                    Next
                Next

            Case "03"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next

                ' nX steps 2, so every even column is black.
                For nY = 0 To 31
                    For nX = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        nX += 1
                    Next
                Next

            ' Draws exactly the same pixels as "40": 8-pixel diagonals, then a mirror.
            Case "13"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 8, nY + 8, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)

                        nY += 7
                    Next
                    nX += 7
                Next
                bmp.RotateFlip(RotateFlipType.RotateNoneFlipX)
            ' At each 8-step origin, pairs (nX+k, nY+k) and (nX+k+1, nY+k) for k = 0..7, plus
            ' (nX+8, nY+8), form a staircase two pixels wide. The result is thick diagonals,
            ' mirrored afterwards.
            Case "23"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 1, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 8, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 8, nY + 8, Color.Black)

                        nY += 7
                    Next
                    nX += 7
                Next
                ' The mirror makes the thick lines run top-right to bottom-left.
                bmp.RotateFlip(RotateFlipType.RotateNoneFlipX)
            ' Origins step 4, and each draws a 5-pixel run that ends where the next begins. This
            ' gives 1-pixel diagonals 4 pixels apart, mirrored afterwards.
            Case "33"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        nY += 3
                    Next
                    nX += 3
                Next
                bmp.RotateFlip(RotateFlipType.RotateNoneFlipX)
            ' The 2-pixel-wide staircase of "23" on a 4-pixel step, mirrored afterwards.
            Case "43"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 1, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        nY += 3
                    Next
                    nX += 3
                Next
                bmp.RotateFlip(RotateFlipType.RotateNoneFlipX)
            ' The inverse of "33": a black fill with white diagonals 4 pixels apart, mirrored
            ' afterwards.
            Case "53"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                        bmp.SetPixel(nX + 4, nY + 4, Color.White)
                        bmp.SetPixel(nX + 3, nY + 3, Color.White)
                        bmp.SetPixel(nX + 2, nY + 2, Color.White)
                        bmp.SetPixel(nX + 1, nY + 1, Color.White)
                        nY += 3
                    Next
                    nX += 3
                Next
                bmp.RotateFlip(RotateFlipType.RotateNoneFlipX)

            ' Draws the same pixels as "50": 8-pixel diagonals with no mirror.
            Case "63"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 8, nY + 8, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        nY += 7
                    Next
                    nX += 7
                Next

            ' The thick staircase of "23" with no mirror, so the lines run top-left to
            ' bottom-right.
            Case "73"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 1, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 5, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 5, Color.Black)
                        bmp.SetPixel(nX + 6, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 6, Color.Black)
                        bmp.SetPixel(nX + 7, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 8, nY + 7, Color.Black)
                        bmp.SetPixel(nX + 8, nY + 8, Color.Black)
                        nY += 7
                    Next
                    nX += 7
                Next
            ' The 4-pixel diagonals of "33" with no mirror.
            Case "04"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        nY += 3
                    Next
                    nX += 3
                Next
            ' The 2-pixel-wide staircase of "43" with no mirror.
            Case "14"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 1, Color.Black)
                        bmp.SetPixel(nX + 2, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 2, Color.Black)
                        bmp.SetPixel(nX + 3, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 3, Color.Black)
                        bmp.SetPixel(nX + 4, nY + 4, Color.Black)
                        nY += 3
                    Next
                    nX += 3
                Next

            ' The white-on-black diagonals of "53" with no mirror.
            Case "24"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                        bmp.SetPixel(nX + 4, nY + 4, Color.White)
                        bmp.SetPixel(nX + 3, nY + 3, Color.White)
                        bmp.SetPixel(nX + 2, nY + 2, Color.White)
                        bmp.SetPixel(nX + 1, nY + 1, Color.White)
                        nY += 3
                    Next
                    nX += 3
                Next


            ' A grid of 1-pixel lines on columns and rows 0, 7, 15 and 23, the same uneven spacing
            ' as "71".
            Case "34"
                For nX = 0 To 31
                    For nY = 0 To 31
                        If nX = 0 Or nX = 7 Or nX = 15 Or nX = 23 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                        ElseIf nY = 0 Or nY = 7 Or nY = 15 Or nY = 23 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                        Else
                            bmp.SetPixel(nX, nY, Color.White)
                        End If
                    Next
                Next


            Case "44"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                For nX = 0 To 31
                    For nY = 0 To 31
                        ' On a listed column, the pixel and its lower-right neighbor both go
                        ' black, so each grid line is doubled one pixel right and down. At nX = 0,
                        ' nY = 31, the write to (1,32) is off the bitmap and dropped. Because of
                        ' ElseIf, row hits only occur off the listed columns, which the columns
                        ' already cover.
                        If nX = 0 Or nX = 7 Or nX = 15 Or nX = 23 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                            bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        ElseIf nY = 0 Or nY = 7 Or nY = 15 Or nY = 23 Then
                            bmp.SetPixel(nX, nY, Color.Black)
                            bmp.SetPixel(nX + 1, nY + 1, Color.Black)
                        End If
                    Next
                Next

            Case "54"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                ' nX += 3 sits after the inner loop, so each outer pass draws one full-height
                ' column, at x = 0, 4, …, 28.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                    Next
                    nX += 3
                Next
                ' A second pass draws full-width rows at y = 0, 4, …, 28, completing a grid with a
                ' 4-pixel pitch.
                For nY = 0 To 31
                    For nX = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                    Next
                    nY += 3
                Next

            Case "64"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                ' The same 4-pixel grid with lines two pixels thick: columns x and x+1, then rows
                ' y and y+1.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX + 1, nY, Color.Black)
                    Next
                    nX += 3
                Next

                For nY = 0 To 31
                    For nX = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                        bmp.SetPixel(nX, nY + 1, Color.Black)
                    Next
                    nY += 3
                Next
            Case "74"
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.White)
                    Next
                Next
                ' Columns and rows step 2. Only pixels whose x and y are both odd stay white,
                ' which is one pixel in four.
                For nX = 0 To 31
                    For nY = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                    Next
                    nX += 1
                Next
                For nY = 0 To 31
                    For nX = 0 To 31
                        bmp.SetPixel(nX, nY, Color.Black)
                    Next
                    nY += 1
                Next

        End Select
        ' Every path reaches this return, including unmatched IDs and any case cut short by the
        ' error handler.
        Return bmp
    End Function

    ''' <summary>
    ''' Returns the pattern for sID recolored. Black pixels take the foreground color. When bBack is
    ''' True, white pixels take the background color, which defaults to white; when False, they stay
    ''' white. The four dot patterns swap this mapping.
    ''' </summary>
    Public Function MakeSample(ByVal sID As String, ByVal Fore_R As Short, ByVal Fore_G As Short _
                            , ByVal Fore_B As Short, ByVal bBack As Boolean, _
                            Optional ByVal Back_R As Short = 255, Optional ByVal Back_G As Short = 255 _
                            , Optional ByVal Back_B As Short = 255)

        ' Parses the column from the first character and the row from the second, so "52" gives
        ' column 5, row 2. This function has no error handler. A non-digit makes CShort throw
        ' InvalidCastException, and an ID shorter than two characters makes Substring throw.
        Dim Col As Short = CShort(sID.Substring(0, 1))
        Dim Row As Short = CShort(sID.Substring(1, 1))
        Dim u, v As Short
        Dim ThisColor, BackColor, ForeColor As Color
        Dim ForeStr, ThisStr As Boolean


        ' FromArgb needs each component in 0–255, otherwise it throws ArgumentException. The Short
        ' arguments are not range-checked before this call.
        ForeColor = Color.FromArgb(255, Fore_R, Fore_G, Fore_B)

        ' The CType is needed because CreateImg returns Object. The new bitmap is recolored in
        ' place and returned, so each call produces its own bitmap.
        Dim UseMap As Bitmap = CType(CreateImg(Col, Row), Bitmap)
        ' v is the x coordinate and u is the y coordinate, as the GetPixel(v, u) and SetPixel(v,
        ' u) calls use them.
        For v = 0 To 31
            For u = 0 To 31


                ' The result is the same for every pixel. For "00", every pixel is set to white,
                ' so that swatch is blank whatever CreateImg drew.
                ForeStr = sID <> "00"

                If ForeStr Then
                    ThisColor = UseMap.GetPixel(v, u)
                    ' These four IDs are the patterns drawn as white dots on untouched pixels, so
                    ' their mapping is inverted: the dots become the foreground.
                    ThisStr = sID = "01" Or sID = "11" Or sID = "21" Or sID = "31"
                    If ThisStr Then
                        If bBack Then
                            BackColor = Color.FromArgb(255, Back_R, Back_G, Back_B)
                            Select Case ThisColor
                                ' The tests use FromArgb values rather than Color.White or
                                ' Color.Black. Color equality also compares the known-color
                                ' identity, so a named color would never equal a pixel read back
                                ' by GetPixel. A pixel matching neither case is left as is.
                                Case Color.FromArgb(255, 255, 255, 255)
                                    UseMap.SetPixel(v, u, ForeColor)
                                Case Color.FromArgb(255, 0, 0, 0)
                                    UseMap.SetPixel(v, u, BackColor)
                            End Select
                        Else
                            ' Without a background, the non-dot pixels take the foreground color
                            ' and the white dots stay white.
                            If ThisColor = Color.FromArgb(255, 0, 0, 0) Then UseMap.SetPixel(v, u, ForeColor)
                        End If
                    Else
                        ' For every other pattern, white becomes the background and black becomes
                        ' the foreground.
                        If bBack Then
                            BackColor = Color.FromArgb(255, Back_R, Back_G, Back_B)
                            Select Case ThisColor
                                Case Color.FromArgb(255, 255, 255, 255)
                                    UseMap.SetPixel(v, u, BackColor)
                                Case Color.FromArgb(255, 0, 0, 0)
                                    UseMap.SetPixel(v, u, ForeColor)
                            End Select
                        Else
                            ' Without a background, only black pixels are recolored. For example,
                            ' Fore (255,0,0) with "20" gives red horizontal lines on white.
                            If ThisColor = Color.FromArgb(255, 0, 0, 0) Then UseMap.SetPixel(v, u, ForeColor)
                        End If
                    End If
                Else
                    ' Only reached for "00", which always comes out as a plain white square.
                    UseMap.SetPixel(v, u, Color.White)
                End If
            Next
        Next

        ' The result is a 32×32 24-bit bitmap. Because the format has no alpha channel, any alpha
        ' in the colors is lost.
        Return UseMap


    End Function

    ''' <summary>
    ''' Maps an ID to its pattern code as text. Row 0 columns 0–7 give 1–8. Rows 1–4 give 4 + 8×row
    ''' + column; for example, "23" gives 4 + 24 + 2 = 30. This leaves 9, 10 and 11 unused.
    ''' </summary>
    Public Function GetPattern(ByVal sID As String) As String
        Dim sPat As Short

        ' An ID that matches no case leaves sPat at its default of 0, so the function returns "0".
        Select Case sID
            Case "00"
                sPat = 1
            Case "10"
                sPat = 2
            Case "20"
                sPat = 3
            Case "30"
                sPat = 4
            Case "40"
                sPat = 5
            Case "50"
                sPat = 6
            Case "60"
                sPat = 7
            Case "70"
                sPat = 8
            Case "01"
                sPat = 12
            Case "11"
                sPat = 13
            Case "21"
                sPat = 14
            Case "31"
                sPat = 15
            Case "41"
                sPat = 16
            Case "51"
                sPat = 17
            Case "61"
                sPat = 18
            Case "71"
                sPat = 19
            Case "02"
                sPat = 20
            Case "12"
                sPat = 21
            Case "22"
                sPat = 22
            Case "32"
                sPat = 23
            Case "42"
                sPat = 24
            Case "52"
                sPat = 25
            Case "62"
                sPat = 26
            Case "72"
                sPat = 27
            Case "03"
                sPat = 28
            Case "13"
                sPat = 29
            Case "23"
                sPat = 30
            Case "33"
                sPat = 31
            Case "43"
                sPat = 32
            Case "53"
                sPat = 33
            Case "63"
                sPat = 34
            Case "73"
                sPat = 35
            Case "04"
                sPat = 36
            Case "14"
                sPat = 37
            Case "24"
                sPat = 38
            Case "34"
                sPat = 39
            Case "44"
                sPat = 40
            Case "54"
                sPat = 41
            Case "64"
                sPat = 42
            Case "74"
                sPat = 43
        End Select


        ' The Short is returned in its plain decimal text form, the same form that GetID's cases
        ' expect.
        Return sPat.ToString
    End Function

    ''' <summary>
    ''' The inverse of GetPattern. GetID(GetPattern(id)) returns id for each of the 40 listed IDs.
    ''' </summary>
    Public Function GetID(ByVal pattern As String) As String
        Dim sID As String

        ' Matching is on exact text, so a code with a leading zero or spaces, such as "05", falls
        ' through to Case Else.
        Select Case pattern
            Case "1"
                sID = "00"   'X  
            Case "2"
                sID = "10"   'X
            Case "3"
                sID = "20"   'X
            Case "4"
                sID = "30"   'X
            Case "5"
                sID = "40"   'X
            Case "6"
                sID = "50"   'X
            Case "7"
                sID = "60"   'X
            Case "8"
                sID = "70"   'X
            Case "12"
                sID = "01" 'X
            Case "13"
                sID = "11" 'X
            Case "14"
                sID = "21" 'X
            Case "15"
                sID = "31" 'X
            Case "16"
                sID = "41" 'X
            Case "17"
                sID = "51" 'X
            Case "18"
                sID = "61" 'X
            Case "19"
                sID = "71"  'X
            Case "20"
                sID = "02"  'X
            Case "21"
                sID = "12"  'X
            Case "22"
                sID = "22"  'X
            Case "23"
                sID = "32"  'X
            Case "24"
                sID = "42"  'X
            Case "25"
                sID = "52"  'X
            Case "26"
                sID = "62"  'X
            Case "27"
                sID = "72"  'X
            Case "28"
                sID = "03" 'X
            Case "29"
                sID = "13" 'X
            Case "30"
                sID = "23" 'X
            Case "31"
                sID = "33" 'X
            Case "32"
                sID = "43" 'X
            Case "33"
                sID = "53" 'X
            Case "34"
                sID = "63" 'X
            Case "35"
                sID = "73" 'X
            Case "36"
                sID = "04" 'X
            Case "37"
                sID = "14"   'X
            Case "38"
                sID = "24" 'X
            Case "39"
                sID = "34" 'X
            Case "40"
                sID = "44" 'X
            Case "41"
                sID = "54" 'X
            Case "42"
                sID = "64" 'X
            Case "43"
                sID = "74" 'X
            ' Every unlisted code lands here, including the "0" that GetPattern returns for
            ' unknown IDs and the unused 9–11. They all map to "10", the solid black tile.
            Case Else
                sID = "10"
        End Select

        ' Always returns a two-character ID that CreateImg and MakeSample can draw.
        Return sID
    End Function

End Module
