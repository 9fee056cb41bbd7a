''' <summary>
''' Edits twelve shop slots, each an item picker plus a price box, against OverworldData's ShopItem
''' and ShopPrice tables. RefreshData copies stored values into the controls by array position. The
''' handlers write edits back, using each control's Tag text as the slot index. Closing only hides
''' the form, so it can be reopened.
''' </summary>
Public Class Shops
    Inherits System.Windows.Forms.Form

#Region "Form Variables"

    Dim ShopArray() As Shop
    Dim PriceArray() As TextBox

#End Region

#Region "Form Code"

    Public Sub New()
        InitializeComponent()
        ' Must run after InitializeComponent, because the arrays capture the designer-created
        ' controls.
        MakeArrays()
    End Sub

    Private Sub MakeArrays()
        ShopArray = New Shop() {Shop1, Shop2, Shop3, Shop4, Shop5, Shop6, Shop7, Shop8, Shop9, Shop10, Shop11, Shop12}
        PriceArray = New TextBox() {txtPrice1, txtPrice2, txtPrice3, txtPrice4, txtPrice5, txtPrice6, txtPrice7, txtPrice8, txtPrice9, txtPrice10, txtPrice11, txtPrice12}
    End Sub

    Public Sub RefreshData()
        ' If any slot fails, execution moves to the next statement, so the remaining slots still
        ' load.
        On Error Resume Next
        For i As Integer = 0 To 11
            ShopArray(i).SetItem(OverworldData.ShopItem(i))
            PriceArray(i).Text = CStr(OverworldData.ShopPrice(i))
        Next
    End Sub

#End Region

#Region "control events"

    Private Sub Shop_ItemChanged(ByVal Sender As Object, ByVal NewItem As Integer) Handles Shop1.ItemChanged, Shop2.ItemChanged, Shop3.ItemChanged, Shop4.ItemChanged, Shop5.ItemChanged, Shop6.ItemChanged, Shop7.ItemChanged, Shop8.ItemChanged, Shop9.ItemChanged, Shop10.ItemChanged, Shop11.ItemChanged, Shop12.ItemChanged
        Dim shopControl As Shop = CType(Sender, Shop)
        OverworldData.ShopItem(Int32.Parse(shopControl.Tag.ToString())) = CByte(shopControl.SelectedIndex())
    End Sub

    Private Sub txtPrice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrice1.LostFocus, txtPrice2.LostFocus, txtPrice3.LostFocus, txtPrice4.LostFocus, txtPrice5.LostFocus, txtPrice6.LostFocus, txtPrice7.LostFocus, txtPrice8.LostFocus, txtPrice9.LostFocus, txtPrice10.LostFocus, txtPrice11.LostFocus, txtPrice12.LostFocus
        Dim val As Single
        Dim t As TextBox
        t = CType(sender, TextBox)
        If Not Single.TryParse(t.Text, val) Then
            val = 0
            t.Text = "0"
        End If
        ' Clamps to 0-255 so CByte cannot overflow. CByte then rounds, so "3.7" stores 4 while the
        ' box still shows 3.7.
        If val < 0 Then
            val = 0
            t.Text = "0"
        End If
        If val > 255 Then
            val = 255
            t.Text = "255"
        End If
        OverworldData.ShopPrice(Int32.Parse(t.Tag.ToString())) = CByte(val)
    End Sub

    Private Sub Shops_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling and hiding keeps this instance and its control arrays alive for later
        ' RefreshData calls.
        e.Cancel = True
        Me.Hide()
    End Sub

#End Region

End Class
