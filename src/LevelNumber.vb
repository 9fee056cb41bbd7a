''' <summary>
''' Shows dungeon level numbers as a 2-by-9 grid of text boxes, one row per quest and one column per
''' cave slot, indexed as txtLevel(quest, slot) once the constructor has run MakeArray. SetNumbers
''' fills the grid from a byte array. Each edit writes a wrapped byte back to DungeonData through
''' the tag-decoded slot and quest. Leaving a box, or calling SetCaveLabels, rebuilds the matching
''' "Level X [Y]" entries in the main form's cave list.
''' </summary>
Public Class LevelNumber
    Inherits System.Windows.Forms.Form

    Private txtLevel(,) As TextBox

#Region "Windows Form Designer generated code"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MakeArray()
    End Sub

    Private Sub MakeArray()
        ' Bounds are inclusive: 2 rows (quest 0..1) by 9 columns (slot 0..8).
        txtLevel = New TextBox(1, 8) {}
        txtLevel(0, 0) = txtLevel00
        txtLevel(0, 1) = txtLevel01
        txtLevel(0, 2) = txtLevel02
        txtLevel(0, 3) = txtLevel03
        txtLevel(0, 4) = txtLevel04
        txtLevel(0, 5) = txtLevel05
        txtLevel(0, 6) = txtLevel06
        txtLevel(0, 7) = txtLevel07
        txtLevel(0, 8) = txtLevel08

        txtLevel(1, 0) = txtLevel10
        txtLevel(1, 1) = txtLevel11
        txtLevel(1, 2) = txtLevel12
        txtLevel(1, 3) = txtLevel13
        txtLevel(1, 4) = txtLevel14
        txtLevel(1, 5) = txtLevel15
        txtLevel(1, 6) = txtLevel16
        txtLevel(1, 7) = txtLevel17
        txtLevel(1, 8) = txtLevel18
    End Sub

#End Region

    Public Sub SetNumbers(ByVal LevelArray(,) As Byte)
        For Slot As Integer = 0 To 8
            For Quest As Integer = 0 To 1
                ' The source array is indexed (slot, quest), the reverse of txtLevel, so
                ' LevelArray must be at least 9 by 2.
                txtLevel(Quest, Slot).Text = LevelArray(Slot, Quest)
            Next
        Next
    End Sub

    Default Public Property LevelNumber(ByVal Slot As Integer, ByVal Quest As Integer) As Byte
        Get
            ' CByte throws unless the text reads as a number in 0..255.
            Return CByte(txtLevel(Quest, Slot).Text)
        End Get
        Set(ByVal Value As Byte)
            txtLevel(Quest, Slot).Text = CStr(Value)
        End Set
    End Property

    Private Sub txtLevel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLevel07.TextChanged, txtLevel06.TextChanged, txtLevel18.TextChanged, txtLevel17.TextChanged, txtLevel16.TextChanged, txtLevel15.TextChanged, txtLevel14.TextChanged, txtLevel13.TextChanged, txtLevel12.TextChanged, txtLevel11.TextChanged, txtLevel10.TextChanged, txtLevel08.TextChanged, txtLevel05.TextChanged, txtLevel04.TextChanged, txtLevel03.TextChanged, txtLevel02.TextChanged, txtLevel01.TextChanged, txtLevel00.TextChanged
        Try
            Dim lev As Double
            Dim txt As TextBox = CType(sender, TextBox)

            ' Unparsable text is replaced with "1". That assignment raises TextChanged again,
            ' which then parses cleanly and stores 1.
            If Double.TryParse(txt.Text, System.Globalization.NumberStyles.Number, Nothing, lev) = False Then
                lev = 1
                txt.Text = "1"
            End If

            ' Negative and large values wrap into a byte, e.g. "300" stores 44 and "-5" stores 5.
            ' Any exception here is swallowed, so DungeonData keeps its old value.
            DungeonData.LevelNumber(SlotFromTag(txt.Tag.ToString), QuestFromTag(txt.Tag.ToString)) = Math.Abs(lev) Mod 256
        Catch
        End Try
    End Sub

    Private Function QuestFromTag(ByVal Tag As String) As Integer
        ' The tag's first digit is the 0-based quest row. DungeonData numbers quests from 1, hence
        ' the +1.
        Return CInt(Tag.Substring(0, 1)) + 1
    End Function

    Private Function SlotFromTag(ByVal Tag As String) As Integer
        ' The tag's second digit is the slot, so a tag like "14" means quest row 1, slot 4.
        Return CInt(Tag.Substring(1, 1))
    End Function

    Private Sub txtLevel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLevel07.LostFocus, txtLevel06.LostFocus, txtLevel18.LostFocus, txtLevel17.LostFocus, txtLevel16.LostFocus, txtLevel15.LostFocus, txtLevel14.LostFocus, txtLevel13.LostFocus, txtLevel12.LostFocus, txtLevel11.LostFocus, txtLevel10.LostFocus, txtLevel08.LostFocus, txtLevel05.LostFocus, txtLevel04.LostFocus, txtLevel03.LostFocus, txtLevel02.LostFocus, txtLevel01.LostFocus, txtLevel00.LostFocus
        Try
            Dim txt As TextBox = CType(sender, TextBox)
            Dim slot As Integer = SlotFromTag(txt.Tag.ToString)

            ' Cave list item 0 is skipped, so slot n maps to item n+1. The label shows quest 1's
            ' level, then quest 2's in brackets.
            DraroRiaForm.MainForm.cboCave.Items(slot + 1) = "Level " & DungeonData.LevelNumber(slot, 1).ToString & " [" & DungeonData.LevelNumber(slot, 2).ToString & "]"
        Catch
        End Try
    End Sub


    Public Sub SetCaveLabels()
        ' Refreshes all nine cave labels at once, for use after DungeonData changes outside the
        ' text boxes.
        For c As Integer = 0 To 8
            DraroRiaForm.MainForm.cboCave.Items(c + 1) = "Level " & DungeonData.LevelNumber(c, 1).ToString & " [" & DungeonData.LevelNumber(c, 2).ToString & "]"
        Next
    End Sub

End Class
