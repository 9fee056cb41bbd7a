' Persists the editor's settings as strings under the current user's registry key and rebuilds
' them on start. The combo table is stored as text in strComboTable and turned back into a
' ComboTable object in InstantiateComboTable. Serialize first refreshes that text from the live
' table, and Deserialize falls back to default settings if reading or parsing fails at any point.
Imports Microsoft.Win32

<Serializable()> _
Public Class Settings
    Public ShowAllWindowsInTaskbar As Boolean
    Public ShowEditToolbar As Boolean
    Public strComboTable As String

    ''' <summary>
    ''' Read-only; it is replaced only by InstantiateComboTable or Prepare_For_Serialize.
    ''' </summary>
    Public ReadOnly Property ComboTable() As ComboTable
        Get
            Return _ComboTable
        End Get
    End Property

    ''' <summary>
    ''' Not serialized because it is always rebuilt from strComboTable.
    ''' </summary>
    <NonSerialized()> _
    Private _ComboTable As New ComboTable(DraroRia.ComboTable.PredefinedComboSet.Categorized)

    ''' <summary>
    ''' Opened once per process under HKCU\Software\DraroRia, and created if absent.
    ''' </summary>
    Private Shared RegKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\DraroRia\")

    Private Sub InstantiateComboTable()
        ' When nothing was stored, a categorized default is built and its text is recorded, so a
        ' later save writes it out.
        If strComboTable Is Nothing Then
            _ComboTable = New ComboTable(DraroRia.ComboTable.PredefinedComboSet.Categorized)
            strComboTable = _ComboTable.ToString
        Else
            _ComboTable = New ComboTable(strComboTable)
        End If
    End Sub

    Private Sub Prepare_For_Serialize()
        ' Reset, Clear and Paste Table give the layout editor a new table, which is the one to keep.
        If Not Combo.CombosSaved Then _ComboTable = frmLayout.Categories
        ' The text is refreshed from whichever table was kept, so the registry always receives the
        ' current one.
        strComboTable = _ComboTable.ToString
    End Sub

    Public Shared Sub Serialize(ByVal Settings As Settings)
        Settings.Prepare_For_Serialize()

        RegKey.SetValue("ShowAllWindowsInTaskbar", Settings.ShowAllWindowsInTaskbar.ToString)
        RegKey.SetValue("ShowEditToolbar", Settings.ShowEditToolbar.ToString)
        RegKey.SetValue("ComboTable", Settings.strComboTable)
    End Sub
    Public Sub Serialize()
        Settings.Serialize(Me)
    End Sub

    Public Shared Function Deserialize() As Settings
        Try
            Deserialize = New Settings
            Dim temp As String
            ' A missing value falls back to False, which Boolean.Parse reads back as False.
            Deserialize.ShowAllWindowsInTaskbar = Boolean.Parse(RegKey.GetValue("ShowAllWindowsInTaskbar", False).ToString)
            Deserialize.ShowEditToolbar = Boolean.Parse(RegKey.GetValue("ShowEditToolbar", False).ToString)
            temp = RegKey.GetValue("ComboTable", "").ToString
            ' An empty stored table leaves strComboTable Nothing, which makes
            ' InstantiateComboTable use the default set.
            If temp <> "" Then Deserialize.strComboTable = temp
            Deserialize.InstantiateComboTable()
        Catch ex As Exception
            ' Any failure, such as text that Boolean.Parse or ComboTable cannot read, yields a
            ' fresh Settings instead of an error.
            Return New Settings
        End Try
    End Function
End Class
