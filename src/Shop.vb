''' <summary>
''' Presents an owner-drawn combo box of items, each drawn with a 16x18 icon taken from a horizontal
''' strip in PictureBox1's image; magenta becomes transparent when the control loads. Selecting an
''' item, in code or by the user, raises ItemChanged with the new index, and SetItem rejects indexes
''' past the list.
''' </summary>
Public Class Shop

    Public Sub New()
        InitializeComponent()
        ' Selecting the first item raises SelectedIndexChanged, and so ItemChanged, during
        ' construction.
        Me.Combo.SelectedIndex = 0
    End Sub

    Private Sub Shop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CType(PictureBox1.Image, Bitmap).MakeTransparent(Color.Magenta)
    End Sub

    Private Sub Shop_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Combo.Width = ClientRectangle.Width
        ' The height follows the combo so only the box itself shows.
        Me.Height = Combo.Height + 1
    End Sub

    Public Sub SetItem(ByVal Value As Integer)
        If Value < Combo.Items.Count Then
            Combo.SelectedIndex = Value
        Else
            ' Error 6 is the Visual Basic overflow error number, raised here with a custom
            ' description.
            Err.Raise(6, Description:="Bad Rom Data")
        End If
    End Sub

    Public Event ItemChanged(ByVal Sender As Object, ByVal NewItem As Integer)
    Private Sub Combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo.SelectedIndexChanged
        RaiseEvent ItemChanged(Me, Combo.SelectedIndex)
    End Sub
    Public Function SelectedIndex() As Integer
        Return Combo.SelectedIndex
    End Function

    Private Sub Combo_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Combo.DrawItem
        e.DrawBackground()
        e.DrawFocusRectangle()

        Dim text_brush As Brush = SystemBrushes.WindowText
        ' Selected items use the highlight text colour so they stay readable on the highlight
        ' background.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            text_brush = SystemBrushes.HighlightText
        End If

        ' Index -1 means no item, so only the background and focus are drawn.
        If e.Index > -1 Then
            e.Graphics.DrawString(Combo.Items(e.Index).ToString, _
                Combo.Font, text_brush, e.Bounds.X + 18, e.Bounds.Y + 2)

            ' Draw the image
            Dim bm_src As New Rectangle(e.Index * 16, 0, 16, 18)
            ' Item k's icon is column k of the strip, so item 3 reads from x 48; the text starts
            ' 18 pixels in to clear it.
            Dim bm_dest As New Rectangle(e.Bounds.X, e.Bounds.Y, 16, 18)
            e.Graphics.DrawImage(PictureBox1.Image, bm_dest, bm_src, GraphicsUnit.Pixel)
        End If
    End Sub

    Private Sub Combo_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Combo.MeasureItem
        ' Matches the 18-pixel icon height.
        e.ItemHeight = 18
        e.ItemWidth = 256 ' or something bigger though
    End Sub

End Class
