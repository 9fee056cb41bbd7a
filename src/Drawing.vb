''' <summary>
''' Renders map screens, combo pickers and an overview map onto a caller-supplied Graphics by
''' copying square tiles out of a tile sheet image. A screen is a grid of 16 columns by 11 rows:
''' RomData(column, screen) picks a combo for each column, and Combo.ComboTable(combo, row) picks
''' the tile for each row. In that tile number, the low three bits give the sheet column and the
''' next three bits give the sheet row. The paletted variants draw a two-tile border from one image
''' and the interior from another. GetColor feeds DrawMap and DrawMapScreen, which lay out 128
''' screens as 8-pixel cells in a 16-by-8 grid and must keep matching geometry.
''' </summary>
Module Drawing
    Sub Display(ByVal Screen As Integer, ByVal TileSize As Integer, ByVal Tilesource As Image, ByVal Destination As Graphics)
        ' Defaults to the whole screen, columns 0 to 15 and rows 0 to 10, drawn from the Graphics
        ' origin.
        Display(Screen, TileSize, Tilesource, Destination, 0, 0, 15, 10)
    End Sub

    ''' <summary>
    ''' Draws only the inclusive tile block X1..X2 by Y1..Y2 of the screen, each tile at its normal
    ''' grid position, so a partial repaint lines up exactly with a full one.
    ''' </summary>
    Sub Display(ByVal Screen As Integer, ByVal TileSize As Integer, ByVal Tilesource As Image, ByVal Destination As Graphics, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Dim X As Integer, Y As Integer, CurrCombo As Integer, XPos As Integer, YPos As Integer
        Dim [Select] As New Rectangle
        Dim Target As New Rectangle
        ' Source and target share the tile size, so tiles are copied without scaling; only X and Y
        ' change per tile.
        [Select].Height = TileSize
        [Select].Width = TileSize
        Target.Height = TileSize
        Target.Width = TileSize
        For X = X1 To X2
            For Y = Y1 To Y2
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                ' Tile number to sheet position on an eight-wide sheet: for tile 29 with TileSize
                ' 16, 29 And 7 = 5 gives X 80, and 29 And &H38 = 24, with 24*16\8 = 48, gives Y
                ' 48, the fourth sheet row. Bits above bit 5 are dropped.
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                ' The target depends only on the grid cell, with no offset, unlike DrawScreenAt.
                Target.X = X * TileSize
                Target.Y = Y * TileSize
                Destination.DrawImage(Tilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same full 16-by-11 screen as Display, but every target is shifted by the given pixel
    ''' offsets.
    ''' </summary>
    Sub DrawScreenAt(ByVal Screen As Integer, ByVal TileSize As Integer, ByVal Tilesource As Image, ByVal Destination As Graphics, ByVal XOffset As Integer, ByVal YOffset As Integer)
        Dim X As Byte, Y As Byte, CurrCombo As Integer, XPos As Integer, YPos As Integer
        Dim [Select] As New Rectangle
        Dim Target As New Rectangle
        [Select].Height = TileSize
        [Select].Width = TileSize
        Target.Height = TileSize
        Target.Width = TileSize
        For X = 0 To 15
            For Y = 0 To 10
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = (X * TileSize) + XOffset
                Target.Y = (Y * TileSize) + YOffset
                Destination.DrawImage(Tilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws the combo picker: Y runs down stacked tables of 11 rows each, and each table holds 32
    ''' combos across, taken from frmLayout.Categories in table-by-table order.
    ''' </summary>
    Sub DrawCombos(ByVal TileSize As Integer, ByVal Tilesource As Image, ByVal Destination As Graphics, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Dim X As Integer, Y As Integer, CurrCombo As Integer, WhichTable As Integer, WhichComboInTable As Integer, XPos As Integer, YPos As Integer
        Dim SelectArea As New Rectangle, TargetSpot As New Rectangle
        SelectArea.Height = TileSize
        SelectArea.Width = TileSize
        ' Rectangle is a structure, so this copies the tile-sized width and height into TargetSpot
        ' instead of sharing one object.
        TargetSpot = SelectArea
        For X = X1 To X2
            For Y = Y1 To Y2
                ' Y = 13 gives table 1 and row 2, so the combo is Categories(32 + X) and the tile
                ' is that combo's row 2.
                WhichTable = Y \ 11
                WhichComboInTable = Y Mod 11
                CurrCombo = Combo.ComboTable(frmLayout.Categories(WhichTable * 32 + X), WhichComboInTable)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                SelectArea.X = XPos
                SelectArea.Y = YPos
                TargetSpot.X = X * TileSize
                ' Each table band starts 90 pixels below the previous one whatever TileSize is;
                ' for Y = 13 the tile lands at 90 + 2 * TileSize.
                TargetSpot.Y = WhichTable * 90 + WhichComboInTable * TileSize
                Destination.DrawImage(Tilesource, TargetSpot, SelectArea, GraphicsUnit.Pixel)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws one combo as a vertical strip of its 11 tiles at x = XBase, with the top tile at y =
    ''' 0.
    ''' </summary>
    Sub DrawSelection(ByVal ComboNo As Integer, ByVal TileSize As Integer, ByVal Tilesource As Image, ByVal Destination As Graphics, Optional ByVal XBase As Integer = 0)
        Dim Y As Integer, CurrCombo As Integer, XPos As Integer, YPos As Integer
        Dim SourceRect As New Rectangle, TargetRect As New Rectangle
        SourceRect.Height = TileSize
        SourceRect.Width = TileSize
        TargetRect = SourceRect
        TargetRect.X = XBase
        For Y = 0 To 10
            CurrCombo = Combo.ComboTable(ComboNo, Y)
            XPos = (CurrCombo And 7) * TileSize
            YPos = ((CurrCombo And &H38) * TileSize) \ 8
            SourceRect.X = XPos
            SourceRect.Y = YPos
            TargetRect.Y = Y * TileSize
            Destination.DrawImage(Tilesource, TargetRect, SourceRect, GraphicsUnit.Pixel)
        Next
    End Sub

    ''' <summary>
    ''' Draws a full screen from two images: a ring two tiles thick comes from OuterTilesource, and
    ''' columns 2-13 of rows 2-8 come from InnerTilesource, so border and interior can use different
    ''' sheets.
    ''' </summary>
    Sub DisplayPaletted(ByVal Screen As Integer, ByVal TileSize As Integer, ByVal InnerTilesource As Image, ByVal OuterTilesource As Image, ByVal Destination As Graphics)
        Dim X As Byte, Y As Byte, CurrCombo As Integer, XPos As Integer, YPos As Integer
        Dim [Select] As New Rectangle
        Dim Target As New Rectangle
        [Select].Height = TileSize
        [Select].Width = TileSize
        Target.Height = TileSize
        Target.Width = TileSize
        ' Top rows 0-1 here and bottom rows 9-10 next; the side passes below repeat the four
        ' 2-by-2 corners with the same outer image, so the order of these four passes does not
        ' change the picture.
        For X = 0 To 15
            For Y = 0 To 1
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = X * TileSize
                Target.Y = Y * TileSize
                Destination.DrawImage(OuterTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
        For X = 0 To 15
            For Y = 9 To 10
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = X * TileSize
                Target.Y = Y * TileSize
                Destination.DrawImage(OuterTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
        For X = 0 To 1
            For Y = 0 To 10
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = X * TileSize
                Target.Y = Y * TileSize
                Destination.DrawImage(OuterTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
        For X = 14 To 15
            For Y = 0 To 10
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = X * TileSize
                Target.Y = Y * TileSize
                Destination.DrawImage(OuterTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
        ' The interior pass covers exactly the cells the four outer passes skip, so every cell
        ' comes from one image or the other, never both.
        For X = 2 To 13
            For Y = 2 To 8
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = X * TileSize
                Target.Y = Y * TileSize
                Destination.DrawImage(InnerTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same ring-and-interior split as DisplayPaletted, with every target shifted by Location; the
    ''' two methods must keep the same ring boundaries.
    ''' </summary>
    Sub DisplayPalettedAt(ByVal Screen As Integer, ByVal TileSize As Integer, ByVal InnerTilesource As Image, ByVal OuterTilesource As Image, ByVal Destination As Graphics, ByVal Location As Point)
        Dim X As Byte, Y As Byte, CurrCombo As Integer, XPos As Integer, YPos As Integer
        Dim [Select] As New Rectangle
        Dim Target As New Rectangle
        [Select].Height = TileSize
        [Select].Width = TileSize
        Target.Height = TileSize
        Target.Width = TileSize
        For X = 0 To 15
            For Y = 0 To 1
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = (X * TileSize) + Location.X
                Target.Y = (Y * TileSize) + Location.Y
                Destination.DrawImage(OuterTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
        For X = 0 To 15
            For Y = 9 To 10
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = (X * TileSize) + Location.X
                Target.Y = (Y * TileSize) + Location.Y
                Destination.DrawImage(OuterTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
        For X = 0 To 1
            For Y = 0 To 10
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = (X * TileSize) + Location.X
                Target.Y = (Y * TileSize) + Location.Y
                Destination.DrawImage(OuterTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
        For X = 14 To 15
            For Y = 0 To 10
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = (X * TileSize) + Location.X
                Target.Y = (Y * TileSize) + Location.Y
                Destination.DrawImage(OuterTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
        For X = 2 To 13
            For Y = 2 To 8
                CurrCombo = Combo.ComboTable(RomData(X, Screen), Y)
                XPos = (CurrCombo And 7) * TileSize
                YPos = ((CurrCombo And &H38) * TileSize) \ 8
                [Select].X = XPos
                [Select].Y = YPos
                Target.X = (X * TileSize) + Location.X
                Target.Y = (Y * TileSize) + Location.Y
                Destination.DrawImage(InnerTilesource, Target, [Select], GraphicsUnit.Pixel)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Maps a map-cell palette index 0-3 to a fixed colour; any other index falls through the
    ''' Select and returns the default Color value.
    ''' </summary>
    Function GetColor(ByVal Index As Integer) As Color
        Select Case Index
            Case 0
                Return Color.FromArgb(&HC0, &HC0, &HC0)
            Case 1
                Return Color.FromArgb(&HFF, &H80, 0)
            Case 2
                Return Color.FromArgb(0, &H80, 0)
            Case 3
                Return Color.FromArgb(&HC0, &H40, 0)
        End Select
    End Function

    ''' <summary>
    ''' Redraws the whole overview map: a black 129-by-65 backdrop, then for each of the 128 screens
    ''' a 7-by-7 square in its border colour with a 3-by-3 centre in its inside colour.
    ''' </summary>
    Sub DrawMap(ByVal GMap As Graphics, Optional ByVal ToRefresh As PictureBox = Nothing)
        Dim Palette(3) As SolidBrush, X As Integer, ToDraw As Screen
        ' The four brushes are built once and disposed at the end; BorderColor and InsideColor
        ' index this array directly, so they must be 0-3.
        For X = 0 To 3
            Palette(X) = New SolidBrush(GetColor(X))
        Next
        GMap.FillRectangle(Brushes.Black, 0, 0, 129, 65)
        For X = 0 To 127
            ToDraw.ScreenIndex = X
            ' Cells sit on an 8-pixel pitch, 16 per row, past a 1-pixel margin; screen 37 is
            ' column 5, row 2, so its square starts at (41, 17) and its centre at (43, 19).
            GMap.FillRectangle(Palette(ToDraw.BorderColor), 1 + ((X Mod 16) * 8), 1 + ((X \ 16) * 8), 7, 7)
            GMap.FillRectangle(Palette(ToDraw.InsideColor), 1 + ((X Mod 16) * 8) + 2, 1 + ((X \ 16) * 8) + 2, 3, 3)
        Next
        For X = 0 To 3
            Palette(X).Dispose()
        Next
        ' Refresh makes the PictureBox repaint at once so the newly drawn map shows.
        If ToRefresh IsNot Nothing Then ToRefresh.Refresh()
    End Sub

    ''' <summary>
    ''' Repaints a single screen's cell with the same geometry as DrawMap, so one changed screen can
    ''' be updated without redrawing all 128.
    ''' </summary>
    Sub DrawMapScreen(ByVal Screen As Screen, ByVal GMap As Graphics, Optional ByVal ToRefresh As PictureBox = Nothing)
        Dim OutlineBrush As New SolidBrush(GetColor(Screen.BorderColor))
        Dim FillBrush As New SolidBrush(GetColor(Screen.InsideColor))
        GMap.FillRectangle(OutlineBrush, 1 + ((Screen.ScreenIndex Mod 16) * 8), 1 + ((Screen.ScreenIndex \ 16) * 8), 7, 7)
        GMap.FillRectangle(FillBrush, 1 + ((Screen.ScreenIndex Mod 16) * 8) + 2, 1 + ((Screen.ScreenIndex \ 16) * 8) + 2, 3, 3)
        OutlineBrush.Dispose()
        FillBrush.Dispose()
        If ToRefresh IsNot Nothing Then ToRefresh.Refresh()
    End Sub

End Module
