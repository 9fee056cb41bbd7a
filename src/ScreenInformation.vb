''' <summary>
''' Wraps one overworld screen index over five shared 128-byte tables (three ScreenInfo rows,
''' EnemyData and LayoutIndex) that hold every screen's packed bit fields. An instance carries only
''' its masked index, so all instances read and write the same shared bytes. LoadFileData must fill
''' the tables from the file before any property means anything, and SaveFileData writes them back
''' to the same offsets. The properties unpack and repack single bit ranges without disturbing
''' neighbouring fields. DrawEnemies renders an enemy preview from them, and the cave and staircase
''' checks combine them with OverworldData layouts and quest tables; ScreenWarning and its raft
''' subclass give a fixed list of per-screen warnings looked up by index.
''' </summary>
Public Structure Screen
    ''' <summary>
    ''' Kept in 0–127 because both the constructor and the ScreenIndex setter mask with &amp;H7F, so
    ''' every table access below stays in bounds; New Screen(130) refers to screen 2.
    ''' </summary>
    Private _INDEX As Integer
    ''' <summary>
    ''' Bit map used by the properties: row 0 holds InsideColor (bits 0–1) and CaveContents (bits
    ''' 2–7); row 1 holds BorderColor (bits 0–1), WaveSound (bit 2), Zora (bit 3) and CaveX (bits
    ''' 4–7); row 2 holds CaveY (bits 0–2), EnemiesFromSides (bit 3), StairLocation (bits 4–5) and
    ''' the inverted quest 2 and quest 1 secret flags (bits 6 and 7).
    ''' </summary>
    Public Shared ScreenInfo()() As Byte = {New Byte(127) {}, New Byte(127) {}, New Byte(127) {}}
    Public Shared EnemyData(127) As Byte
    ''' <summary>
    ''' Low seven bits are the Landscape layout number and the top bit is the UseEnemyList flag.
    ''' </summary>
    Public Shared LayoutIndex(127) As Byte

    Public Const Color1 = 12632256 '= &HC0C0C0
    Public Const Color2 = 33023    '= &H80FF
    Public Const Color3 = 32768    '= &H8000
    Public Const Color4 = 16576    '= &H40C0

    Public Sub New(ByVal Index As Integer)
        _INDEX = Index And &H7F
    End Sub

    Public Property ScreenIndex() As Integer
        Get
            Return _INDEX
        End Get
        Set(ByVal Value As Integer)
            _INDEX = Value And &H7F
        End Set
    End Property

    ''' <summary>
    ''' Paints the enemy preview onto Enemies.GEnemies after clearing it to black, using 16x16 cells
    ''' in a top row at y 0 and a second row at y 16. EnemyCount is 0–3 because it comes from two
    ''' bits, so the "&gt;= 0" tests always pass and the first cell is always drawn.
    ''' </summary>
    Public Sub DrawEnemies(ByVal Simp As Image, ByVal Comp As Image)
        Dim Dest, Source As RectangleF
        Source.Width = 16
        Source.Height = 16
        Dest.Width = 16
        Dest.Height = 16
        ' List mode reads row EnemyType of the Comp sheet: column 0 goes to the first top cell,
        ' columns 64 and 80 fill the second and third top cells for counts 2 and 3, and the
        ' 48-pixel strip starting at column 16 fills the whole bottom row.
        If UseEnemyList Then
            Enemies.GEnemies.Clear(Color.Black)
            Source.X = 0
            Source.Y = EnemyType * 16
            If EnemyCount >= 0 Then
                Dest.X = 0
                Dest.Y = 0
                Enemies.GEnemies.DrawImage(Comp, Dest, Source, GraphicsUnit.Pixel)
            End If
            If EnemyCount >= 2 Then
                Source.X = 64
                Dest.X = 16
                Enemies.GEnemies.DrawImage(Comp, Dest, Source, GraphicsUnit.Pixel)
            End If
            If EnemyCount = 3 Then
                Source.X = 80
                Dest.X = 32
                Enemies.GEnemies.DrawImage(Comp, Dest, Source, GraphicsUnit.Pixel)
            End If
            ' This block runs last because it moves Dest.Y to 16 and widens both rectangles; the
            ' earlier top-row draws rely on Dest.Y still being 0 and on the 16-pixel widths.
            If EnemyCount >= 1 Then
                Source.X = 16
                Source.Width = 48
                Dest.X = 0
                Dest.Y = 16
                Dest.Width = 48
                Enemies.GEnemies.DrawImage(Comp, Dest, Source, GraphicsUnit.Pixel)
            End If
        Else
            Enemies.GEnemies.Clear(Color.Black)
            ' The Simp sheet is a grid eight cells wide, so EnemyType 13 picks column 5 and row 1,
            ' i.e. Source (80, 16).
            Source.X = (EnemyType Mod 8) * 16
            Source.Y = (EnemyType \ 8) * 16
            If EnemyCount >= 0 Then
                Dest.X = 0
                Dest.Y = 0
                Enemies.GEnemies.DrawImage(Simp, Dest, Source, GraphicsUnit.Pixel)
            End If
            ' In simple mode the same sprite is repeated: count 0 draws one copy, count 1 adds
            ' three on the bottom row (four), count 2 adds (16,0) (five) and count 3 adds (32,0)
            ' (six).
            If EnemyCount >= 1 Then
                For n As Integer = 0 To 2
                    Dest.X = n * 16
                    Dest.Y = 16
                    Enemies.GEnemies.DrawImage(Simp, Dest, Source, GraphicsUnit.Pixel)
                Next
            End If
            If EnemyCount >= 2 Then
                Dest.X = 16
                Dest.Y = 0
                Enemies.GEnemies.DrawImage(Simp, Dest, Source, GraphicsUnit.Pixel)
            End If
            If EnemyCount = 3 Then
                Dest.X = 32
                Dest.Y = 0
                Enemies.GEnemies.DrawImage(Simp, Dest, Source, GraphicsUnit.Pixel)
            End If
        End If
    End Sub

#Region "Screen Properties"

    'EnemyData Table
    'This table contains 128 rows, one row for each screen in the overworld.
    'Each row contains a 6-bit ID code that identifies which enemy appears on that screen,
    'and a 2-bit value that specifies how many of that enemy will appear.
    '[xxxxxxxx]
    '^^^--------- Number of enemies
    Public Property EnemyType() As Byte
        Get
            ' The low six bits are the type; for a byte of &HC5 this returns 5 while EnemyCount
            ' returns 3.
            Return EnemyData(_INDEX) And &H3F
        End Get
        Set(ByVal Value As Byte)
            ' Keeps the existing count bits (&HC0) so changing the type never changes the count.
            EnemyData(_INDEX) = (Value And &H3F) Or (EnemyData(_INDEX) And &HC0)
        End Set
    End Property

    Public Property EnemyCount() As Byte
        Get
            ' Integer division by &H40 shifts the top two bits down, giving 0–3.
            Return EnemyData(_INDEX) \ &H40
        End Get
        Set(ByVal Value As Byte)
            ' Value And 3 limits the count to two bits, and multiplying by &H40 moves it to bits
            ' 6–7 (at most 192, which fits CByte); the type bits are kept.
            EnemyData(_INDEX) = (CByte((Value And 3) * &H40)) Or (&H3F And EnemyData(_INDEX))
        End Set
    End Property

    Public Property CaveX() As Integer    'sets the current cave's entrance location
        Get
            ' The high nibble of row 1; a byte of &H5B gives CaveX 5.
            Return ScreenInfo(1)(_INDEX) \ &H10
        End Get
        Set(ByVal Value As Integer)
            ' Value is expected in 0–15 so Value * &H10 fits in a byte; masking with &HF keeps
            ' BorderColor, WaveSound and Zora.
            ScreenInfo(1)(_INDEX) = (ScreenInfo(1)(_INDEX) And &HF) Or CByte(Value * &H10)
        End Set
    End Property
    Public Property CaveY() As Integer
        Get
            If (_INDEX >= 0) And (_INDEX < &H80) Then
                ' CaveY is the low three bits of row 2, so it ranges 0–7.
                Return ScreenInfo(2)(_INDEX) And 7
            Else
                Throw New System.Exception("An unexpected value was passed to Property get_CaveY")
            End If
        End Get
        Set(ByVal Value As Integer)
            ' Bits 0–2 are cleared and Value is added, so Value is expected in 0–7 to stay within
            ' the cleared bits.
            ScreenInfo(2)(_INDEX) = (ScreenInfo(2)(_INDEX) And &HF8) + Value
        End Set
    End Property

    Public Property BorderColor() As ScreenColor
        Get
            ' The two low bits of row 1 are returned as a ScreenColor value.
            Return CByte(ScreenInfo(1)(_INDEX) And 3)
        End Get
        Set(ByVal Value As ScreenColor)
            ScreenInfo(1)(_INDEX) = (ScreenInfo(1)(_INDEX) And &HFC) Or (Value And 3)
        End Set
    End Property
    Public Property InsideColor() As ScreenColor
        Get
            ' Shares row 0's byte with CaveContents; a byte of &H1E gives InsideColor 2 and
            ' CaveContents 7.
            Return CByte(ScreenInfo(0)(_INDEX) And 3)
        End Get
        Set(ByVal Value As ScreenColor)
            ScreenInfo(0)(_INDEX) = (ScreenInfo(0)(_INDEX) And &HFC) Or (Value And 3)
        End Set
    End Property
    Public Property CaveContents() As Integer
        Get
            Return ScreenInfo(0)(_INDEX) \ 4
        End Get
        Set(ByVal Value As Integer)
            ' Value is expected in 0–63 so Value * 4 fits in a byte; And &H3 keeps InsideColor.
            ScreenInfo(0)(_INDEX) = (ScreenInfo(0)(_INDEX) And &H3) Or CByte(Value * &H4)
        End Set
    End Property
    Public Property WaveSound() As Boolean
        Get
            ' Bit 2 of row 1; the setter clears it with &HFB, which keeps every other bit.
            If ScreenInfo(1)(_INDEX) And 4 Then Return True
            Return False
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                ScreenInfo(1)(_INDEX) = ScreenInfo(1)(_INDEX) Or &H4
            Else
                ScreenInfo(1)(_INDEX) = ScreenInfo(1)(_INDEX) And &HFB
            End If
        End Set
    End Property
    Public Property Zora() As Boolean
        Get
            ' Bit 3 of row 1; &HF7 clears only that bit.
            If ScreenInfo(1)(_INDEX) And 8 Then Return True
            Return False
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                ScreenInfo(1)(_INDEX) = ScreenInfo(1)(_INDEX) Or &H8
            Else
                ScreenInfo(1)(_INDEX) = ScreenInfo(1)(_INDEX) And &HF7
            End If
        End Set
    End Property
    Public Property Landscape() As Integer
        Get
            Return LayoutIndex(_INDEX) And &H7F
        End Get
        Set(ByVal Value As Integer)
            ' Only the low seven bits are replaced, so the UseEnemyList flag in bit 7 survives a
            ' layout change.
            LayoutIndex(_INDEX) = (LayoutIndex(_INDEX) And &H80) Or (Value And &H7F)
        End Set
    End Property
    Public Property UseEnemyList() As Boolean
        Get
            ' The top bit selects which sheet and arrangement DrawEnemies uses.
            Return ((LayoutIndex(_INDEX) And &H80)) <> 0
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                LayoutIndex(_INDEX) = LayoutIndex(_INDEX) Or &H80
            Else
                LayoutIndex(_INDEX) = LayoutIndex(_INDEX) And &H7F
            End If
        End Set
    End Property
    Public Property EnemiesFromSides() As Boolean
        Get
            ' Bit 3 of row 2, sharing the byte with CaveY, StairLocation and the secret flags.
            If ScreenInfo(2)(_INDEX) And &H8 Then Return True
            Return False
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                ScreenInfo(2)(_INDEX) = ScreenInfo(2)(_INDEX) Or &H8
            Else
                ScreenInfo(2)(_INDEX) = ScreenInfo(2)(_INDEX) And &HF7
            End If
        End Set
    End Property
    Public Property StairLocation() As Integer
        Get
            ' Bits 4–5 of row 2; a byte of &H25 gives (&H20) \ &H10 = 2.
            Return (ScreenInfo(2)(_INDEX) And &H30) \ &H10
        End Get
        Set(ByVal Value As Integer)
            ' &HCF clears bits 4–5 first, and Value And 3 keeps the addition inside them.
            ScreenInfo(2)(_INDEX) = (ScreenInfo(2)(_INDEX) And &HCF) + (&H10 * (Value And 3))
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Indexed by quest number: quest 1 uses bit 7 and quest 2 uses bit 6 of row 2. Entry 0 is 0,
    ''' so quest 0 always reads as enabled, and quests above 2 are outside the array.
    ''' </summary>
    Private Shared QuestKey() As Byte = {0, &H80, &H40}
    Default Public Property SecretEnabled(ByVal Quest As Integer) As Boolean
        Get
            Dim Key As Byte = QuestKey(Quest)
            ' The bit has inverted sense: a set bit means the secret is disabled. With a row 2
            ' byte of &H40, quest 2 reads False and quest 1 reads True.
            If ScreenInfo(2)(_INDEX) And Key Then Return False Else Return True
        End Get
        Set(ByVal Value As Boolean)
            Dim Key As Byte = QuestKey(Quest)
            ' The quest's bit is always cleared first and then set again only when disabling, so
            ' the other bits of the byte are never touched.
            ScreenInfo(2)(_INDEX) = ScreenInfo(2)(_INDEX) And Not Key
            If Value = False Then ScreenInfo(2)(_INDEX) = ScreenInfo(2)(_INDEX) Or Key
        End Set
    End Property

    ''' <summary>
    ''' Unused(k) becomes True when any of the 128 screens references layout k. The second loop then
    ''' lists the layouts 0–&amp;H7B that are left False.
    ''' </summary>
    Public Shared Function UnusedLayouts() As String
        Dim Unused(123) As Boolean
        For n As Integer = 0 To &H7F
            ' Mod &H80 drops the UseEnemyList flag. Layouts above &H7B do not exist.
            If (LayoutIndex(n) Mod &H80) <= &H7B Then
                Unused(LayoutIndex(n) Mod &H80) = True
            End If
        Next
        Dim out As String
        For n As Integer = 0 To &H7B
            ' Each unreferenced layout is written in hex followed by a space, e.g. "7A 7B ".
            If Not Unused(n) Then out &= Hex(n) & " "
        Next
        Return out
    End Function

    Public ReadOnly Property PaletteWarning() As Boolean
        Get
            ' Screen &H44 is also the one carrying the palette message in ScreenWarning's list.
            If _INDEX = &H44 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Shared Function LandscapeAt(ByVal X As Integer, ByVal Y As Integer) As Integer
        ' The screens form a grid sixteen wide stored row by row, so X = 3, Y = 2 reads index 35;
        ' the result drops the UseEnemyList bit.
        Return LayoutIndex((Y * 16) + X) And &H7F
    End Function

    Public Shared Function LandscapeAt(ByVal screenIndex As Integer) As Integer
        Return LayoutIndex(screenIndex) And &H7F
    End Function

    Public Shared Function GetScreen(ByVal Index As Integer) As Screen
        ' The index is masked by the constructor, so 130 returns screen 2.
        Return New Screen(Index)
    End Function

    ''' <summary>
    ''' Fills all five tables from fixed offsets of the open file; SaveFileData writes to the same
    ''' offsets, so the two lists must be kept identical.
    ''' </summary>
    Public Shared Sub LoadFileData(ByVal Stream As System.IO.FileStream)
        With Stream
            .Seek(&H18510, IO.SeekOrigin.Begin)
            .Read(EnemyData, 0, EnemyData.Length)
            .Seek(&H18590, IO.SeekOrigin.Begin)
            .Read(LayoutIndex, 0, LayoutIndex.Length)
            .Seek(&H18490, IO.SeekOrigin.Begin)
            .Read(ScreenInfo(0), 0, ScreenInfo(0).Length)
            .Seek(&H18410, IO.SeekOrigin.Begin)
            .Read(ScreenInfo(1), 0, ScreenInfo(1).Length)
            .Seek(&H18690, IO.SeekOrigin.Begin)
            .Read(ScreenInfo(2), 0, ScreenInfo(2).Length)
        End With
    End Sub

    ''' <summary>
    ''' Folds every screen's five bytes into a running number and returns it as decimal text, so any
    ''' change to the tables normally changes the result.
    ''' </summary>
    Public Shared Function CreateDataHash() As String
        Dim limit As Integer
        Dim code As Long = 0
        ' 2 ^ 30 is 1073741824, which fits in an Integer.
        limit = 2 ^ 30
        For index As Integer = 0 To &H7F
            ' The multipliers chain to 3*5*7*3*4 = 1260 per screen. Because code is at most 2^30
            ' when each iteration starts, it stays far below the Long limit before the fold below.
            code *= 3
            code += LayoutIndex(index)
            code *= 5
            code += EnemyData(index)
            code *= 7
            code += ScreenInfo(0)(index)
            code *= 3
            code += ScreenInfo(1)(index)
            code *= 4
            code += ScreenInfo(2)(index)
            ' Folding keeps the remainder modulo 2^30 and mixes in the bits above 30 by Xor, so
            ' the value entering the next screen stays small.
            If code > limit Then code = (code Mod limit) Xor (code >> 30)
        Next
        Return code.ToString
    End Function

    Public Shared Sub SaveFileData(ByVal Stream As System.IO.FileStream)
        With Stream
            .Seek(&H18510, IO.SeekOrigin.Begin)
            .Write(EnemyData, 0, EnemyData.Length)
            .Seek(&H18590, IO.SeekOrigin.Begin)
            .Write(LayoutIndex, 0, LayoutIndex.Length)
            .Seek(&H18490, IO.SeekOrigin.Begin)
            .Write(ScreenInfo(0), 0, ScreenInfo(0).Length)
            .Seek(&H18410, IO.SeekOrigin.Begin)
            .Write(ScreenInfo(1), 0, ScreenInfo(1).Length)
            .Seek(&H18690, IO.SeekOrigin.Begin)
            .Write(ScreenInfo(2), 0, ScreenInfo(2).Length)
        End With
    End Sub

    ''' <summary>
    ''' Gives what a player actually reaches: raw CaveContents only when the screen has a usable
    ''' entrance, remapped for quest 2, then translated when it names a dungeon.
    ''' </summary>
    Public ReadOnly Property EffectiveCaveContents(Optional ByVal Quest As Integer = 1) As Integer
        Get
            Dim out As Integer = _effectivecavecontents(Quest)
            ' For quest 2 the seven ReplacedCave slots are scanned, and a matching slot's
            ' ReplacedWith value replaces the contents; a later match overrides an earlier one.
            If Quest = 2 AndAlso out <> 0 Then
                For n As Integer = 0 To 6
                    If OverworldData.ReplacedCave(n) = _INDEX Then
                        out = OverworldData.ReplacedWith(n)
                    End If
                Next
            End If
            ' Values 1–9 are dungeon numbers, so contents 3 in quest 1 return
            ' DungeonData.LevelNumber(2, 1); 0 and values from 10 up are returned unchanged.
            If out > 0 AndAlso out < 10 Then
                Return DungeonData.LevelNumber(out - 1, Quest)
            End If
            Return out
        End Get
    End Property
    ''' <summary>
    ''' Returns CaveContents as soon as any way into the screen is found and 0 otherwise. It checks
    ''' recorder screens, entrance combos in the quest's layout, secret entrance combos when the
    ''' secret is enabled, Armos stairs, and finally hidden staircases.
    ''' </summary>
    Private Function _effectivecavecontents(Optional ByVal Quest As Integer = 1) As Integer
        If CaveContents = 0 Then Return 0
        ' Quest 1 uses only slot 0 of RecorderScreen, while quest 2 uses slots 1 to 10.
        If Quest = 1 AndAlso OverworldData.RecorderScreen(0) = _INDEX Then Return CaveContents
        If Quest = 2 Then
            For n As Integer = 1 To &HA
                If OverworldData.RecorderScreen(n) = _INDEX Then Return CaveContents
            Next
        End If
        Dim Landscape As Integer = Me.Landscape
        If Quest = 2 Then Landscape = SecondQuestLandscape()
        ' Each of the 17 RomData entries of the layout is checked; its details must equal the
        ' entrance property exactly for the screen to count.
        For n As Integer = 0 To 16
            If (OverworldData.ComboDetails(OverworldData.RomData(n, Landscape)) And OverworldData.ComboProperties.Enterance) _
            AndAlso OverworldData.ComboDetails(OverworldData.RomData(n, Landscape)) = OverworldData.ComboProperties.Enterance Then
                Return CaveContents
            End If
            ' A secret entrance only counts while the quest's secret flag leaves it enabled.
            If SecretEnabled(Quest) Then
                If OverworldData.ComboDetails(OverworldData.RomData(n, Landscape)) And OverworldData.ComboProperties.SecretEnterance _
                AndAlso OverworldData.ComboDetails(OverworldData.RomData(n, Landscape)) = OverworldData.ComboProperties.SecretEnterance Then
                    Return CaveContents
                End If
            End If
        Next n

        ' On any of the six Armos screens, only the entry at that screen's ArmosStairsX is checked
        ' for Armos details.
        For n As Integer = 0 To 5
            If OverworldData.ArmosScreen(n) = _INDEX Then
                Dim x As Integer = OverworldData.ArmosStairsX(n)
                If OverworldData.ComboDetails(OverworldData.RomData(x, Landscape)) And OverworldData.ComboProperties.Armos _
                AndAlso OverworldData.ComboDetails(OverworldData.RomData(x, Landscape)) = OverworldData.ComboProperties.Armos Then
                    Return CaveContents
                End If
            End If
        Next

        If HasHiddenStaircase(Quest) Then Return CaveContents
        Return 0
    End Function

    ''' <summary>
    ''' Starts from the first-quest layout and overrides it when the screen appears among the three
    ''' ReplacedLayoutScreen entries; if several match, the last one wins.
    ''' </summary>
    Public Function SecondQuestLandscape() As Integer
        Dim out As Integer = Landscape
        For n As Integer = 0 To 2
            If OverworldData.ReplacedLayoutScreen(n).ScreenIndex = _INDEX Then out = OverworldData.ReplacedLayoutIndex(n)
        Next
        Return out
    End Function

    Public Function HasHiddenStaircaseInEitherQuest() As Boolean
        If HasHiddenStaircase(1) OrElse HasHiddenStaircase(2) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Recorder screens for the quest always count as a hidden staircase. Otherwise, while the
    ''' secret is enabled, the quest's layout entries are searched for PushableRockOrGrave details.
    ''' </summary>
    Public Function HasHiddenStaircase(ByVal Quest As Integer) As Boolean
        Dim Landscape As Integer = Me.Landscape
        If Quest = 2 Then Landscape = SecondQuestLandscape()
        If Quest = 1 AndAlso OverworldData.RecorderScreen(0) = _INDEX Then Return True
        If Quest = 2 Then
            For n As Integer = 1 To &HA
                If OverworldData.RecorderScreen(n) = _INDEX Then Return True
            Next
        End If
        If SecretEnabled(Quest) Then
            For n As Integer = 0 To 16
                If OverworldData.ComboDetails(OverworldData.RomData(n, Landscape)) And OverworldData.ComboProperties.PushableRockOrGrave = OverworldData.ComboProperties.PushableRockOrGrave _
                AndAlso OverworldData.ComboDetails(OverworldData.RomData(n, Landscape)) = OverworldData.ComboProperties.PushableRockOrGrave Then
                    Return True
                End If
            Next n
        End If
        Return False
    End Function
End Structure

''' <summary>
''' One warning tied to a single screen index; subclasses can change how the index is matched and
''' which warning type is reported.
''' </summary>
Public Class ScreenWarning

    Private screenIndex As Integer
    Private message As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal screen As Integer, ByVal message As String)
        screenIndex = screen
        Me.message = message
    End Sub

    Public Overridable Function CheckScreenIndex(ByVal Index As Integer) As Boolean
        Return (Index = screenIndex)
    End Function

    Public Overridable Function GetWarningText() As String
        Return message
    End Function

    'Overriden in the derived class
    Public Overridable Function GetWarningType() As WarningType
        ' Plain warnings report General; ScreenRaftWarning returns Raft.
        Return WarningType.General
    End Function

    ''' <summary>
    ''' Each index appears once in this list. GetWarningForScreen returns the first match, so a
    ''' screen never gets more than one warning.
    ''' </summary>
    Private Shared warnings() As ScreenWarning = {New ScreenWarning(&H44, "Changing the palettes in this screen can cause other colors in the game to appear incorrectly."),
                                                  New ScreenWarning(0, "Moving the cave exit location in this screen causes graphical glitches when the player opens the subscreen."),
                                                  New ScreenRaftWarning(&H55, 1),
                                                  New ScreenRaftWarning(&H3F, 2),
                                                  New ScreenWarning(&H1F, "This screen contains a secret path. The player will be able to pass through two of the top-center tiles.")}

    Public Shared Function GetWarningForScreen(ByVal Index As Integer) As ScreenWarning
        For Each sw As ScreenWarning In warnings
            If sw.CheckScreenIndex(Index) Then Return sw
        Next
        ' Screens that are not in the list return Nothing, so callers must test the result before
        ' use.
        Return Nothing
    End Function

End Class

''' <summary>
''' A raft warning with a fixed message that also carries a position, 1 or 2 in the shared list.
''' </summary>
Public Class ScreenRaftWarning : Inherits ScreenWarning

    Private position As Integer

    Public Sub New(ByVal screenindex As Integer, ByVal position As Integer)
        MyBase.New(screenindex, "This is a predefined raft screen. If the player walks on a certain square when he has the raft, he will use it to go up one screen. Secrets such as bombable rocks and burnable bushes will not work in this screen.")
        Me.position = position
    End Sub

    Public Overrides Function GetWarningType() As WarningType
        Return WarningType.Raft
    End Function

    Public Function GetPosition() As Integer
        Return position
    End Function
End Class
