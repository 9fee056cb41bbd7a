' Holds a game image's overworld quest data in module fields and arrays. ReadQuestData fills them
' from fixed stream positions, and SaveQuestData writes them back to the same positions. Many
' bytes pack a value together with flag bits, so the properties and Get/Set pairs expose only the
' value bits (the low seven bits, the low six bits or the upper nibble) and keep the other bits
' when assigning. ReadQuestData also builds a per-combo flag table from Combo.ComboTable for
' ComboDetails. ConvertToAscii and EncodeIntoRom translate GameText to and from strings, and
' CreateDataHash folds the loaded fields into one number.
Imports System.Security.Cryptography

Module OverworldData


    ''' <summary>
    ''' Six bytes each, matching the six-byte reads and writes. ArmosScreen shares StairScreens with
    ''' the stair-screen accessors, and ArmosStairsX shares StairX with GetStairX and SetStairX.
    ''' </summary>
    Public StairScreens(5) As Byte
    Public LadderScreens(5) As Byte
    Public StairX(5) As Byte
    Public WhistleScreens(10) As Byte
    Public aShopItems(11) As Byte
    Public aShopPrices(11) As Byte
    Public aReplacedCaves(6) As Byte
    Public aReplacedWith(6) As Byte
    ''' <summary>
    ''' A 2434-byte layout block read from position 87080. RomData addresses it as 16 bytes per
    ''' screen, and CreateDataHash hashes the whole block.
    ''' </summary>
    Private _LAYOUTDATA(2433) As Byte
    ''' <summary>
    ''' Bit flags that ReadQuestData combines with Or, so one combo can carry several at once.
    ''' </summary>
    Public Enum ComboProperties As Byte
        Enterance = 1
        SecretEnterance = 2
        Armos = &H4
        PushableRockOrGrave = &H8
    End Enum

    ''' <summary>
    ''' One value per combo index 0–255, created by ReadQuestData; it is Nothing until that runs.
    ''' </summary>
    Private _ComboDetails() As ComboProperties
    ''' <summary>
    ''' Stream positions shared by ReadQuestData and SaveQuestData; the seeks there show which
    ''' entries are adjusted by one.
    ''' </summary>
    Public Enum Offsets
        HeartMapLocation = 96427
        HeartScreenLocationX = 96415
        HeartItemCode = 96410
        BraceletMapLocation = 68802
        BraceletScreenLocationX = 68809
        BraceletItemCode = 68869

        FileLinkStartScreen = 103232
        FileLinkStartY = 103225
        ShopItemsStart = 99896
        ShopPricesStart = 99956
        TextStart = 16468
        Ladderstart = 127518
        StairStart = 68804
        StairXStart = 68811
        CaveReplaceStart = 98672
        CaveReplaceWithStart = 98680

        ScreenReplace1Location = 98637
        ScreenReplace2Location = 98642
        ScreenReplace3Location = 98647

        BluePotionLocation = 99947
        RedPotionLocation = 99949
        FreeMoneyStart = 99969
    End Enum

    Public ScreenReplace1 As Byte
    Public ScreenReplace2 As Byte
    Public ScreenReplace3 As Byte
    Public BluePotionPrice As Byte
    Public RedPotionPrice As Byte
    Public FreeMoney(8) As Byte

    Private Const BluePotionLocation As Integer = 99947
    Private Const RedPotionLocation As Integer = 99949
    Private Const FreeMoneyStart As Integer = 99969
    Public Const WhistleOffset As Integer = 126839
    Public Const FlagOffset1 As Integer = 99473
    Public Const FlagOffset2 As Integer = 99345
    Public Const VFlagOffset As Integer = 99985
    Public Const EnemyOffset As Integer = 99601
    Public Const LayoutIndexOffset As Integer = 99729

    ''' <summary>
    ''' Each loaded byte is multiplied by a weight that depends on its field and index, and the
    ''' products are summed. The packed heart position is subtracted and the packed start position
    ''' is XORed in. Then the first three SHA-1 bytes of the layout and SHA-1 bytes 3–5 of GameText
    ''' are XORed in, and the Long is returned as decimal text. Example: with only BluePotionPrice =
    ''' 10 and RedPotionPrice = 20 counted so far, the sum is 10 + 20 * 3 = 70.
    ''' </summary>
    Public Function CreateDataHash() As String
        Dim lngHashval As Long
        Dim bytHash() As Byte
        Dim i As Integer

        lngHashval = 0

        lngHashval += BluePotionPrice
        lngHashval += (RedPotionPrice * 3)

        For i = 0 To 8
            ' Byte i gets the odd weight 2i+1, so byte 0 counts once and byte 8 counts 17 times.
            lngHashval += FreeMoney(i) * ((i * 2) + 1)
        Next i

        lngHashval += ScreenReplace1 * 7
        lngHashval += ScreenReplace2 * 9
        lngHashval += ScreenReplace3 * 5

        For i = 0 To 6

            lngHashval += aReplacedCaves(i) * ((i * 2) + 3)
            lngHashval += aReplacedWith(i) * ((i * 2) + 5)

        Next i


        For i = 0 To 11
            lngHashval += aShopItems(i) * ((i * 2) + 7)
            lngHashval += aShopPrices(i) * ((i * 2) + 13)
        Next i


        For i = 0 To 10
            lngHashval += WhistleScreens(i) * ((i * 2) + 17)
        Next i

        For i = 0 To 5
            lngHashval += StairScreens(i) * ((i * 3) + 1)
            lngHashval += StairX(i) * ((i * 2) + 3)
            lngHashval += LadderScreens(i) * (i + 1)
        Next i

        ' Example: HeartScreen = 5 and HeartX = 2 subtract 5 + 2 * 255 = 515.
        lngHashval -= (HeartScreen + (HeartX * &HFFL))

        ' LinkStartY fills bits 8–15 and LinkStartScreen fills bits 0–7 before the XOR.
        lngHashval = lngHashval Xor (LinkStartScreen + (LinkStartY * &H100L))

        Dim hasher As SHA1 = SHA1.Create

        bytHash = hasher.ComputeHash(_LAYOUTDATA)
        lngHashval = lngHashval Xor bytHash(0) Xor bytHash(1) Xor bytHash(2)

        bytHash = hasher.ComputeHash(GameText)
        lngHashval = lngHashval Xor bytHash(3) Xor bytHash(4) Xor bytHash(5)

        Return lngHashval.ToString
    End Function
    Public HeartScreen As Byte
    Public HeartX As Byte
    Public HeartItem As Byte
    Public BraceletScreen As Byte
    Public BraceletX As Byte
    Public BraceletItem As Byte
    ''' <summary>
    ''' The value sits in the upper four bits; for example, &amp;H73 gives 7.
    ''' </summary>
    Public Function GetBraceletScreenX() As Integer
        Return BraceletX \ 16
    End Function
    Public Sub SetBraceletScreenX(ByVal value As Integer)
        ' Keeps the low four bits and puts value in the upper four, so value must be 0–15.
        ' Example: &H73 with value 2 becomes &H23.
        BraceletX = (value * 16) Or (BraceletX And &HFS)
    End Sub
    ''' <summary>
    ''' Seeks to an absolute position before each read, then rebuilds the combo flag table. It must
    ''' run before ComboDetails is read, because the table is created here.
    ''' </summary>
    Public Sub ReadQuestData(ByVal Stream As System.IO.Stream)

        With Stream

            .Seek(87080, IO.SeekOrigin.Begin)
            .Read(_LAYOUTDATA, 0, _LAYOUTDATA.Length)

            ' Most Offsets values sit one above the stream position, hence the - 1. SaveQuestData
            ' writes to the same positions, so both methods must change together.
            .Seek(Offsets.StairStart - 1, IO.SeekOrigin.Begin)
            .Read(StairScreens, 0, 6)

            .Seek(Offsets.StairXStart - 1, IO.SeekOrigin.Begin)
            .Read(StairX, 0, 6)

            .Seek(Offsets.Ladderstart - 1, IO.SeekOrigin.Begin)
            .Read(LadderScreens, 0, 6)

            .Seek(WhistleOffset - 1, IO.SeekOrigin.Begin)
            .Read(WhistleScreens, 0, 11)

            .Seek(Offsets.ShopItemsStart - 1, IO.SeekOrigin.Begin)
            .Read(aShopItems, 0, 12)

            .Seek(Offsets.ShopPricesStart - 1, IO.SeekOrigin.Begin)
            .Read(aShopPrices, 0, 12)

            .Seek(Offsets.HeartMapLocation - 1, IO.SeekOrigin.Begin)
            ' At the end of the stream ReadByte returns -1, which does not fit a Byte.
            HeartScreen = .ReadByte

            .Seek(Offsets.HeartScreenLocationX - 1, IO.SeekOrigin.Begin)
            HeartX = .ReadByte

            ' HeartItemCode and the three Bracelet offsets are used as the position itself, with
            ' no one subtracted, here and in SaveQuestData.
            .Seek(Offsets.HeartItemCode, IO.SeekOrigin.Begin)
            HeartItem = .ReadByte

            .Seek(Offsets.BraceletMapLocation, IO.SeekOrigin.Begin)
            BraceletScreen = .ReadByte

            .Seek(Offsets.BraceletScreenLocationX, IO.SeekOrigin.Begin)
            BraceletX = .ReadByte

            .Seek(Offsets.BraceletItemCode, IO.SeekOrigin.Begin)
            BraceletItem = .ReadByte

            .Seek(Offsets.FileLinkStartScreen - 1, IO.SeekOrigin.Begin)
            LinkStartScreen = .ReadByte

            .Seek(Offsets.FileLinkStartY - 1, IO.SeekOrigin.Begin)
            LinkStartY = .ReadByte

            .Seek(Offsets.TextStart - 1, IO.SeekOrigin.Begin)
            ' Reads all 1381 GameText bytes, the copy that ConvertToAscii and EncodeIntoRom work
            ' on.
            .Read(GameText, 0, GameText.Length)

            .Seek(Offsets.CaveReplaceStart - 1, IO.SeekOrigin.Begin)
            .Read(aReplacedCaves, 0, aReplacedCaves.Length)

            .Seek(Offsets.CaveReplaceWithStart - 1, IO.SeekOrigin.Begin)
            .Read(aReplacedWith, 0, aReplacedWith.Length)

            .Seek(Offsets.ScreenReplace1Location - 1, IO.SeekOrigin.Begin)
            ScreenReplace1 = .ReadByte

            .Seek(Offsets.ScreenReplace2Location - 1, IO.SeekOrigin.Begin)
            ScreenReplace2 = .ReadByte

            .Seek(Offsets.ScreenReplace3Location - 1, IO.SeekOrigin.Begin)
            ScreenReplace3 = .ReadByte

            .Seek(Offsets.RedPotionLocation - 1, IO.SeekOrigin.Begin)
            RedPotionPrice = .ReadByte

            .Seek(Offsets.BluePotionLocation - 1, IO.SeekOrigin.Begin)
            BluePotionPrice = .ReadByte

            .Seek(Offsets.FreeMoneyStart - 1, IO.SeekOrigin.Begin)
            .Read(FreeMoney, 0, FreeMoney.Length)


        End With

        '/////////////////////////////////////////////////////////
        ReDim _ComboDetails(255)
        ' The ReDim just above clears every flag, so reloading does not keep old ones. Each of the
        ' 11 table entries of a combo can add a flag. Example: entries holding 41 and 13 give
        ' PushableRockOrGrave, SecretEnterance and Enterance, which is 8 + 2 + 1 = 11.
        For i As Integer = 0 To 255
            For j As Integer = 0 To 10
                ' 38 and 41 also fall in the 38–41 range below, so they get SecretEnterance as
                ' well.
                If Combo.ComboTable(i, j) = 38 OrElse Combo.ComboTable(i, j) = 41 Then
                    _ComboDetails(i) = _ComboDetails(i) Or ComboProperties.PushableRockOrGrave
                End If
                If Combo.ComboTable(i, j) >= 38 AndAlso Combo.ComboTable(i, j) <= 41 Then
                    _ComboDetails(i) = _ComboDetails(i) Or ComboProperties.SecretEnterance
                ElseIf Combo.ComboTable(i, j) >= 12 AndAlso Combo.ComboTable(i, j) <= 18 AndAlso Combo.ComboTable(i, j) <> 14 Then
                    '12 thru 14 are regular caves, 15 = ladder screen, 16 = recorder screen & 17 = read screen, 18= level 1 = 45 thru 54 are building caves, 55 is unique(boss/ populated building)...
                    _ComboDetails(i) = _ComboDetails(i) Or ComboProperties.Enterance
                ElseIf Combo.ComboTable(i, j) >= 42 AndAlso Combo.ComboTable(i, j) <= 44 Then
                    _ComboDetails(i) = _ComboDetails(i) Or ComboProperties.Armos
                End If
            Next

        Next
    End Sub
    ''' <summary>
    ''' Throws before ReadQuestData has created the table, and for any index outside 0–255.
    ''' </summary>
    ReadOnly Property ComboDetails(ByVal ComboIndex As Integer) As ComboProperties
        Get
            Return _ComboDetails(ComboIndex)
        End Get
    End Property
    ''' <summary>
    ''' Writes each field to the positions ReadQuestData read from, so a load followed by a save
    ''' leaves unedited bytes unchanged.
    ''' </summary>
    Public Sub SaveQuestData(ByVal Stream As System.IO.FileStream)

        With Stream

            .Seek(87080, IO.SeekOrigin.Begin)
            .Write(_LAYOUTDATA, 0, _LAYOUTDATA.Length)

            .Seek(Offsets.StairStart - 1, IO.SeekOrigin.Begin)
            .Write(StairScreens, 0, 6)

            .Seek(Offsets.StairXStart - 1, IO.SeekOrigin.Begin)
            .Write(StairX, 0, 6)

            .Seek(Offsets.Ladderstart - 1, IO.SeekOrigin.Begin)
            .Write(LadderScreens, 0, 6)

            .Seek(WhistleOffset - 1, IO.SeekOrigin.Begin)
            .Write(WhistleScreens, 0, 11)

            .Seek(Offsets.ShopItemsStart - 1, IO.SeekOrigin.Begin)
            .Write(aShopItems, 0, 12)

            .Seek(Offsets.ShopPricesStart - 1, IO.SeekOrigin.Begin)
            .Write(aShopPrices, 0, 12)

            .Seek(Offsets.HeartMapLocation - 1, IO.SeekOrigin.Begin)
            .WriteByte(HeartScreen)

            .Seek(Offsets.HeartScreenLocationX - 1, IO.SeekOrigin.Begin)
            .WriteByte(HeartX)

            .Seek(Offsets.HeartItemCode, IO.SeekOrigin.Begin)
            .WriteByte(HeartItem)

            .Seek(Offsets.BraceletMapLocation, IO.SeekOrigin.Begin)
            .WriteByte(BraceletScreen)

            .Seek(Offsets.BraceletScreenLocationX, IO.SeekOrigin.Begin)
            .WriteByte(BraceletX)

            .Seek(Offsets.BraceletItemCode, IO.SeekOrigin.Begin)
            .WriteByte(BraceletItem)


            .Seek(Offsets.FileLinkStartScreen - 1, IO.SeekOrigin.Begin)
            .WriteByte(LinkStartScreen)

            .Seek(Offsets.FileLinkStartY - 1, IO.SeekOrigin.Begin)
            .WriteByte(LinkStartY)

            .Seek(Offsets.TextStart - 1, IO.SeekOrigin.Begin)
            .Write(GameText, 0, GameText.Length)

            .Seek(Offsets.CaveReplaceStart - 1, IO.SeekOrigin.Begin)
            .Write(aReplacedCaves, 0, aReplacedCaves.Length)

            .Seek(Offsets.CaveReplaceWithStart - 1, IO.SeekOrigin.Begin)
            .Write(aReplacedWith, 0, aReplacedWith.Length)

            .Seek(Offsets.ScreenReplace1Location - 1, IO.SeekOrigin.Begin)
            .WriteByte(ScreenReplace1)

            .Seek(Offsets.ScreenReplace2Location - 1, IO.SeekOrigin.Begin)
            .WriteByte(ScreenReplace2)

            .Seek(Offsets.ScreenReplace3Location - 1, IO.SeekOrigin.Begin)
            .WriteByte(ScreenReplace3)

            .Seek(Offsets.RedPotionLocation - 1, IO.SeekOrigin.Begin)
            .WriteByte(RedPotionPrice)

            .Seek(Offsets.BluePotionLocation - 1, IO.SeekOrigin.Begin)
            .WriteByte(BluePotionPrice)

            .Seek(Offsets.FreeMoneyStart - 1, IO.SeekOrigin.Begin)
            .Write(FreeMoney, 0, FreeMoney.Length)

        End With

    End Sub
    ''' <summary>
    ''' Only the low seven bits are the layout index; for example, &amp;H85 gives 5. Index must be
    ''' 0–2.
    ''' </summary>
    ReadOnly Property ReplacedLayoutIndex(ByVal Index As Integer) As Integer
        Get
            Select Case Index
                Case 0
                    Return ScreenReplace1 And &H7FS
                Case 1
                    Return ScreenReplace2 And &H7FS
                Case 2
                    Return ScreenReplace3 And &H7FS
                Case Else
                    Throw New ArgumentException("Index out of range")

            End Select
        End Get
    End Property
    ''' <summary>
    ''' Each index maps to a new Screen built from a fixed number rather than from loaded data.
    ''' </summary>
    ReadOnly Property ReplacedLayoutScreen(ByVal Index As Integer) As Screen
        Get
            Select Case Index
                Case 0
                    Return New Screen(60)
                Case 1
                    Return New Screen(11)
                Case 2
                    Return New Screen(116)
                Case Else
                    Throw New ArgumentException("Index out of range")

            End Select
        End Get
    End Property

    ''' <summary>
    ''' The value sits in the upper six bits: the getter divides by 4 and the setter keeps the low
    ''' two bits. Example: stored 43 reads as 10, and setting 7 stores (43 And 3) Or 28 = 31. Values
    ''' above 63 no longer fit.
    ''' </summary>
    Property ReplacedWith(ByVal WhichOne As Integer) As Byte
        Get
            Return aReplacedWith(WhichOne) \ 4
        End Get
        Set(ByVal Value As Byte)
            aReplacedWith(WhichOne) = (aReplacedWith(WhichOne) And &H3S) Or (Value * 4)
        End Set
    End Property
    ''' <summary>
    ''' The low seven bits hold the cave, and the top bit is kept on assignment.
    ''' </summary>
    Property ReplacedCave(ByVal WhichOne As Integer) As Byte
        Get
            Return aReplacedCaves(WhichOne) And &H7FS
        End Get
        Set(ByVal Value As Byte)
            aReplacedCaves(WhichOne) = (aReplacedCaves(WhichOne) And &H80S) Or (Value And &H7FS)
        End Set
    End Property

    ''' <summary>
    ''' The low six bits are the item; for example, &amp;HC5 reads as 5.
    ''' </summary>
    Property ShopItem(ByVal WhichOne As Integer) As Byte
        Get
            Return aShopItems(WhichOne) And &H3FS
        End Get
        Set(ByVal Value As Byte)
            ' always leaves the top 2 bits alone
            aShopItems(WhichOne) = (aShopItems(WhichOne) And &HC0S) Or (Value And &H3FS)

        End Set
    End Property
    Property ShopPrice(ByVal whichone As Integer) As Byte
        Get
            Return aShopPrices(whichone)
        End Get
        Set(ByVal Value As Byte)
            aShopPrices(whichone) = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the raw byte with its top bit, while ArmosScreen reads the same array masked to
    ''' seven bits.
    ''' </summary>
    Public Function GetStairScreen(ByVal Staircase As Integer) As Integer
        Return StairScreens(Staircase)
    End Function
    Public Sub SetStairScreen(ByVal Screen As Integer, ByVal Staircase As Integer)
        'doesn't mess with the top bit if its set
        StairScreens(Staircase) = (StairScreens(Staircase) And &H80S) Or (Screen And &H7FS)
    End Sub
    Public Function GetStairX(ByVal Staircase As Integer) As Integer
        Return StairX(Staircase) \ 16
    End Function
    Property RecorderScreen(ByVal WhichOne As Integer) As Byte
        Get
            Return (WhistleScreens(WhichOne) And &H7FS)
        End Get
        Set(ByVal Value As Byte)
            WhistleScreens(WhichOne) = ((WhistleScreens(WhichOne) And &H80S) Or (Value And &H7FS))
        End Set
    End Property
    ''' <summary>
    ''' Keeps the low nibble. Example: &amp;H3A with Position 5 becomes &amp;H5A. Position must be
    ''' 0–15.
    ''' </summary>
    Public Sub SetStairX(ByVal Position As Integer, ByVal Staircase As Integer)
        StairX(Staircase) = (StairX(Staircase) And &HFS) Or (Position * 16)
    End Sub
    ''' <summary>
    ''' Same bytes as GetStairScreen and SetStairScreen, seen through the seven-bit mask.
    ''' </summary>
    Property ArmosScreen(ByVal Index As Integer) As Byte
        Get
            Return StairScreens(Index) And &H7FS
        End Get
        Set(ByVal Value As Byte)
            StairScreens(Index) = (StairScreens(Index) And &H80S) Or (Value And &H7FS)
        End Set
    End Property
    Property ArmosStairsX(ByVal WhichOne As Integer) As Byte
        Get
            Return StairX(WhichOne) \ 16
        End Get
        Set(ByVal Value As Byte)
            StairX(WhichOne) = (StairX(WhichOne) And &HFS) Or (Value * 16)
        End Set
    End Property

    ''' <summary>
    ''' Raw bytes as read. StartScreen exposes the low seven bits of LinkStartScreen, and
    ''' CreateDataHash uses both bytes.
    ''' </summary>
    Public LinkStartScreen As Byte
    Public LinkStartY As Byte


    Property StartScreen() As Byte
        Get
            Return LinkStartScreen And &H7FS
        End Get
        Set(ByVal value As Byte)

            LinkStartScreen = (LinkStartScreen And &H80S) Or (value And &H7FS)

        End Set
    End Property

    Property OWHeartScreen() As Byte
        Get
            Return HeartScreen And &H7FS
        End Get
        Set(ByVal value As Byte)
            HeartScreen = (HeartScreen And &H80S) Or (value And &H7FS)
        End Set
    End Property
    ''' <summary>
    ''' The value sits in the upper nibble, and the low nibble is kept on assignment.
    ''' </summary>
    Property OWHeartX() As Byte
        Get
            Return HeartX \ 16
        End Get
        Set(ByVal value As Byte)
            HeartX = (HeartX And &HFS) Or (value * 16)
        End Set
    End Property
    Property LadderScreen(ByVal WhichOne As Integer) As Byte
        Get
            Return LadderScreens(WhichOne) And &H7F
        End Get
        Set(ByVal Value As Byte)
            LadderScreens(WhichOne) = (LadderScreens(WhichOne) And &H80S) Or (Value And &H7F)
        End Set
    End Property

    ''' <summary>
    ''' Each byte holds a character code in bits 0–5 and line flags in bits 6–7.
    ''' </summary>
    Public GameText(1380) As Byte

    ''' <summary>
    ''' Bits 0–5 choose the character: 0–9 are digits, 10–35 are A–Z, 36 is a space, 37 and 40–47
    ''' are punctuation, and anything else is '*'. Bit 7 alone adds a line break, bit 6 alone adds
    ''' an empty line, and both together end the string after that character. Example: &amp;H8A,
    ''' &amp;H4B, &amp;HCC decodes to A, a newline, B, two newlines, C.
    ''' </summary>
    Function ConvertToAscii(ByVal Start As Integer, ByVal Length As Integer) As String
        Dim s As String = ""

        Dim value As Integer
        Dim endMark As Boolean
        Dim blankLine As Boolean
        Dim lineBreak As Boolean

        ' Stops after Length bytes even without an end mark; positions past 1380 throw.
        For y As Integer = Start To Start + Length - 1
            value = GameText(y) And &H3FS
            lineBreak = (GameText(y) And &H80S) = &H80S
            blankLine = (GameText(y) And &H40S) = &H40S
            endMark = (GameText(y) And &HC0S) = &HC0S
            If value > 9 AndAlso value < 36 Then
                s &= (Chr(value + Asc("A") - 10))

            ElseIf value = 36 Then
                s &= " "

            ElseIf value <= 9 Then
                s &= (Chr(value + Asc("0")))

            ElseIf value = 44 Then
                s &= "."
            ElseIf value = 40 Then
                s &= ","
            ElseIf value = 41 Then
                s &= "!"
            ElseIf value = 42 Then
                s &= "'"
            ElseIf value = 43 Then
                s &= "&"
            ElseIf value = 45 Then
                s &= Chr(34)
            ElseIf value = 46 Then
                s &= "?"
            ElseIf value = 47 Then
                s &= "-"
            ElseIf value = 37 Then
                s &= "_"
            Else
                ' EncodeIntoRom reads '*' as "keep this byte", so unmapped codes survive a decode
                ' followed by a re-encode.
                s &= "*"
            End If

            If endMark Then '-cause the next & last char belongs to the next line too....
                Return s
            End If
            If lineBreak Then
                s &= Environment.NewLine
            ElseIf blankLine Then
                s &= Environment.NewLine & Environment.NewLine
            End If
        Next
        Return s
    End Function
    ''' <summary>
    ''' Writes one byte per accepted character from Start onward, then puts the end mark on the last
    ''' position used. Characters without a code, including lowercase letters, are dropped. Example:
    ''' "HI", a newline, "A" gives 17, 18 Or &amp;H80 = &amp;H92, then 10 Or &amp;HC0 = &amp;HCA.
    ''' Text that runs past position 1380 throws.
    ''' </summary>
    Sub EncodeIntoRom(ByVal Start As Integer, ByVal Chars As String)
        Dim idx As Integer
        Dim LastPos As Integer

        idx = Start
        LastPos = -1
        For i As Integer = 0 To Chars.Length - 1

            Dim c As Char = Chars(i)
            Dim ok As Boolean = True

            ' Only the first character of Environment.NewLine is matched, and any rest of it falls
            ' to Else and is dropped. Consecutive newlines toggle the previous byte between line
            ' break and blank line. A newline before any character is ignored.
            If c = Environment.NewLine(0) Then
                If LastPos <> -1 Then
                    If (GameText(LastPos) And &H80) = &H80 Then
                        GameText(LastPos) = (GameText(LastPos) And &H3FS) Or (&H40S)
                    Else
                        GameText(LastPos) = (GameText(LastPos) And &H3FS) Or (&H80S)
                    End If

                    ok = False

                End If

            End If

            ' Gives codes 0–9, the same digit codes ConvertToAscii reads.
            If c >= "0"c AndAlso c <= "9"c Then
                GameText(idx) = Byte.Parse(c.ToString)
            ElseIf c >= "A"c AndAlso c <= "Z"c Then
                GameText(idx) = (Convert.ToInt32(c) - Convert.ToInt32("A"c) + 10)
            ElseIf c = "."c Then
                GameText(idx) = 44UI
            ElseIf c = ","c Then
                GameText(idx) = 40UI
            ElseIf c = "!"c Then
                GameText(idx) = 41UI
            ElseIf c = "'"c Then
                GameText(idx) = 42UI
            ElseIf c = "&"c Then
                GameText(idx) = 43UI
            ElseIf c = ControlChars.Quote Then
                GameText(idx) = 45UI
            ElseIf c = "?"c Then
                GameText(idx) = 46UI
            ElseIf c = "-"c Then
                GameText(idx) = 47UI
            ElseIf c = "_"c Then
                GameText(idx) = 37UI
            ElseIf c = " "c Then
                GameText(idx) = 36UI
            Else
                ' '*' writes nothing but still advances, keeping the existing byte with its flags.
                If c = "*"c Then

                Else
                    ok = False
                End If

            End If

            If ok Then

                LastPos = idx
                idx += 1

            End If

        Next
        ' Setting both top bits replaces any line-break or blank-line meaning. When no character
        ' was accepted, nothing is marked.
        If LastPos <> -1 Then
            GameText(LastPos) = GameText(LastPos) Or &HC0UI
        End If


    End Sub

    '-these bytes get set to 160 automatically when machine code changes string... dunno if meant to be...
    Property FreeMoneyAmount(ByVal WhichOne As Integer) As Byte
        Get
            ' Amounts sit every third byte: WhichOne 0, 1 and 2 use bytes 0, 3 and 6.
            Return FreeMoney(WhichOne * 3)
        End Get
        Set(ByVal Value As Byte)
            FreeMoney(WhichOne * 3) = Value
        End Set
    End Property
    ''' <summary>
    ''' 16 bytes per screen: Column 3 of Screen 2 is byte 35. A Column outside 0–15 reaches into a
    ''' neighbouring screen.
    ''' </summary>
    Property RomData(ByVal Column As Integer, ByVal Screen As Integer) As Byte
        Get
            Return _LAYOUTDATA((Screen * 16) + Column)
        End Get
        Set(ByVal Value As Byte)
            _LAYOUTDATA((Screen * 16) + Column) = Value
        End Set
    End Property

End Module
