''' <summary>
''' Modal picker showing all 256 combos, laid out like the layout editor's palette.
''' </summary>
Public Class ComboForm

    Private bmpCombos As New Bitmap(256, 718)
    Private TileSource As Image
    Private PickedCombo As Byte

    ''' <summary>
    ''' TileSource is the small tile sheet of 8-pixel squares.
    ''' </summary>
    Public Sub New(ByVal TileSource As Image)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.TileSource = TileSource
        picCombos.Image = bmpCombos
    End Sub

    ''' <summary>
    ''' Returns the combo clicked, or current when the picker is closed without a pick.
    ''' </summary>
    Public Function GetCombo(ByVal current As Byte) As Byte
        Dim g As Graphics = Graphics.FromImage(bmpCombos)
        For n As Integer = 0 To 255
            ' 32 combos across, in rows 90 pixels apart.
            g.ResetTransform()
            g.TranslateTransform(0, (n \ 32) * 90)
            Drawing.DrawSelection(n, 8, TileSource, g, (n Mod 32) * 8)
        Next
        g.Dispose()
        PickedCombo = current
        ShowDialog()
        Return PickedCombo
    End Function

    Private Sub picCombos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCombos.MouseUp
        PickedCombo = e.X \ 8 + (e.Y \ 90) * 32
        DialogResult = DialogResult.OK
    End Sub
End Class
