''' <summary>
''' Reads and writes one level-number byte for each of nine levels in each of two quests at fixed
''' file offsets. The values are kept in LevelNumbers, indexed (level, quest), and are exposed
''' through a property with 1-based quests and a numeric digest.
''' </summary>
Module DungeonData
    Const LevelMax = 8, QuestMax = 1
    Dim LevelOffsets(,) As Integer = {{&H19417, &H19513, &H1960F, &H1970B, &H19807, &H19903, &H199FF, &H19AFB, &H19BF7}, {&H1817F, &H181B8, &H181EF, &H1822C, &H18265, &H182A8, &H182E8, &H18327, &H1836A}}
    Dim LevelNumberLocation() As Integer = {40, 10}
    Public LevelNumbers(LevelMax, QuestMax) As Byte

    Sub ReadData(ByVal Stream As System.IO.FileStream)
        Dim X As Integer, Y As Integer
        For Y = 0 To QuestMax
            For X = 0 To LevelMax
                ' The offsets table is indexed (quest, level), the reverse of LevelNumbers, and
                ' gets the per-quest location added. Past end of file ReadByte gives -1, and CByte
                ' then throws.
                Stream.Seek(LevelOffsets(Y, X) + LevelNumberLocation(Y), IO.SeekOrigin.Begin)
                LevelNumbers(X, Y) = CByte(Stream.ReadByte())
            Next
        Next
    End Sub

    Sub SaveData(ByVal Stream As System.IO.FileStream)
        Dim X As Integer, Y As Integer
        For Y = 0 To QuestMax
            For X = 0 To LevelMax
                Stream.Seek(LevelOffsets(Y, X) + LevelNumberLocation(Y), IO.SeekOrigin.Begin)
                Stream.WriteByte(LevelNumbers(X, Y))
            Next
        Next
    End Sub

    Property LevelNumber(ByVal EntryNumber As Integer, ByVal Quest As Integer) As Byte
        Get
            Return LevelNumbers(EntryNumber, Quest - 1)
        End Get
        Set(ByVal Value As Byte)
            LevelNumbers(EntryNumber, Quest - 1) = Value
        End Set
    End Property

    Function CreateDataHash() As String
        Dim Total As Long = 0, Q As Integer, L As Integer, Current As Long
        For Q = 0 To QuestMax
            For L = 0 To LevelMax
                ' Q + 1 converts to the property's 1-based quest. Current is not reset between
                ' quests, so the second quest's value continues from the first one's.
                Current = Current * 4 + LevelNumber(L, Q + 1)
            Next
            Total += Current
        Next
        Return Total.ToString()
    End Function

End Module
