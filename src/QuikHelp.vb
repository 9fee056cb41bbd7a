''' <summary>
''' Shows help text in one shared form whose label grows to fit the text, and hides the form instead
''' of closing it.
''' </summary>
Public Class QuikHelp

    Public Shared HelpForm As New QuikHelp
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub ShowHelp(ByVal HelpText As String)
        Dim g As Graphics
        lblHelp.Text = HelpText
        g = lblHelp.CreateGraphics
        lblHelp.Height = g.MeasureString(lblHelp.Text, lblHelp.Font, lblHelp.Width - 8).Height
        g.Dispose()
        Me.Show()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Hide()
    End Sub

    Private Sub QuikHelp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling the close keeps the shared HelpForm instance usable for later ShowHelp calls.
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
