' Lets the user pick one of a fixed set of text slots, loads its current text through
' OverworldData.ConvertToAscii, and writes edited text back with OverworldData.EncodeIntoRom. The
' combo box index picks the slot's start and length from two parallel arrays. ValidateText checks
' the characters and the count after every edit, and PrepareStringForRom pads the text to the
' slot's exact length. Text is written back only when validation passes, either when the edit box
' loses focus or when the form is deactivated.
Option Strict On
Option Explicit On

Imports System.String

Public Class GameText
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub GameText_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling the close and hiding the form keeps it and its selected slot alive, so it can
        ' be shown again.
        e.Cancel = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Entry n of TextStart pairs with entry n of TextLength, and both arrays hold 38 values, so
    ''' they must be edited in step.
    ''' </summary>
    Private TextStart() As Integer = New Integer() {9, 52, 94, 118, 160, 194, 234, 271, 310, 340, 363, _
                                399, 437, 489, 510, 533, 570, 593, 629, 650, 690, _
                                714, 778, 813, 857, 899, 941, 985, 1020, 1066, 1101, _
                                1141, 1184, 1227, 1251, 1296, 1317, 1339}

    Private TextLength() As Integer = New Integer() {43, 42, 24, 42, 34, 40, 37, 39, 30, 23, 36, _
                                 38, 52, 21, 23, 37, 23, 36, 21, 40, 24, 64, _
                                 35, 44, 42, 42, 44, 35, 46, 35, 40, 43, 43, _
                                 24, 45, 21, 22, 36}

    Private CurrentStart As Integer

    ''' <summary>
    ''' Starts at 0, so any printable text counts as too long until a slot is selected.
    ''' </summary>
    Private CurrentStringMaxLength As Integer = 0

    Private Sub CboTextSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTextSelect.SelectedIndexChanged
        Dim x As Integer = cboTextSelect.SelectedIndex
        CurrentStringMaxLength = TextLength(x)
        CurrentStart = TextStart(x)

        txtEdit.Text = OverworldData.ConvertToAscii(TextStart(x), TextLength(x))

        ' Called explicitly because TextChanged does not fire when the loaded text equals what the
        ' box already shows, and the count must still reflect the new slot length.
        ValidateText()
    End Sub

    Private Sub txtEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEdit.TextChanged
        ValidateText()
    End Sub

    Private ValidChars As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ _,!'&.""?-*"

    Public Function ValidateText() As Boolean
        'Validate the text entered
        'Display the corrent number of chars in the string
        'Return true if text is valid

        Dim thisLetter As Char
        Dim status As String = ""
        Dim CharsUsed As Integer = 0

        For i As Integer = 0 To txtEdit.Text.Length - 1
            thisLetter = txtEdit.Text(i)

            ' Characters below space, such as line breaks, are neither checked nor counted. A
            ' space is counted but needs no check, so "AB", a line break and "C" use 3 chars.
            If thisLetter > " "c AndAlso _
               Not ValidChars.Contains(CStr(thisLetter)) Then
                status &= CStr(txtEdit.Text(i)) & " invalid. "
            End If

            If thisLetter >= " "c Then
                CharsUsed += 1
            End If
        Next

        If CharsUsed > CurrentStringMaxLength Then
            status &= "String is too long. "
        End If

        ' Can go negative: 45 counted chars in a 43-char slot shows "-2 chars remaining."
        Dim CharsRemaining As Integer = CurrentStringMaxLength - CharsUsed

        Dim output As String = CharsRemaining & " char" _
         & IIf(CharsRemaining = 1, "", "s").ToString & " remaining. "

        If status = "" Then
            statusDisplay.ForeColor = System.Drawing.SystemColors.WindowText
        Else
            statusDisplay.ForeColor = System.Drawing.Color.Red
            output &= status
        End If

        statusDisplay.Text = output

        Return status = ""
    End Function

    Public Function GetDataLength(ByVal text As String) As Integer
        Dim count As Integer = 0

        Dim thischar As Char
        For i As Integer = 0 To text.Length - 1
            thischar = text(i)
            If thischar >= " "c Then count += 1
        Next

        Return count
    End Function

    Public Function PrepareStringForRom(ByVal text As String) As String
        ' Counts txtEdit.Text rather than the argument, which matches because both callers pass
        ' txtEdit.Text. In a 43-char slot with 40 chars, 3 are missing, so it appends two
        ' underscores and a space. With exactly 1 missing, only the space is added.
        Dim underscores As Integer = CurrentStringMaxLength - GetDataLength(txtEdit.Text)

        If underscores = 0 Then Return text

        If underscores > 1 Then text &= New String("_"c, underscores - 1)

        Return text & " "
    End Function

    Private Sub txtEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEdit.KeyPress

    End Sub

    Private Sub txtEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdit.KeyDown

    End Sub

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        QuikHelp.HelpForm.ShowHelp("Text Editor||Select the original game text from the drop down and type in the new text below. The text can contain letters, numbers, and the following symbols: ? ! . , "" ' & - _||The new text connot contain more characters than the original text. The last charcter should not be an underscore.".Replace("|", Environment.NewLine))

    End Sub

    Private Sub txtEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.Leave
        If ValidateText() Then
            ' The same text may be written twice, once here and again on deactivation; the second
            ' write puts the same bytes at the same offset.
            OverworldData.EncodeIntoRom(CurrentStart, PrepareStringForRom(txtEdit.Text))
        End If
    End Sub

    Private Sub GameText_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        If ValidateText() Then
            OverworldData.EncodeIntoRom(CurrentStart, PrepareStringForRom(txtEdit.Text))
        End If
    End Sub
End Class
