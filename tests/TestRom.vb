''' <summary>
''' A made-up ROM image, the main window as the program starts it, and ways to answer its dialogs
''' and mouse from a test.
''' </summary>
Module TestRom
    ''' <summary>
    ''' Layout L, column c holds combo (L * 7 + c * 3) And &amp;HFF; combo n is a start byte with
    ''' square n And 63, then rows 1 to 10 with squares (n + r) And 63; screen n uses layout n Mod
    ''' 124, border colour n And 3 and inside colour (n \ 4) And 3. Every other byte is filler.
    ''' </summary>
    Function MakeRomImage() As Byte()
        Dim Data(131087) As Byte
        For i As Integer = 0 To Data.Length - 1
            Data(i) = (i * 31 + i \ 251) And &HFF
        Next
        For L As Integer = 0 To 123
            For c As Integer = 0 To 15
                Data(87080 + L * 16 + c) = (L * 7 + c * 3) And &HFF
            Next
        Next
        For n As Integer = 0 To 255
            Data(89064 + n * 11) = &H80 Or (n And 63)
            For r As Integer = 1 To 10
                Data(89064 + n * 11 + r) = (n + r) And 63
            Next
        Next
        For n As Integer = 0 To 127
            Data(&H18590 + n) = n Mod 124
            Data(&H18410 + n) = (Data(&H18410 + n) And &HFC) Or (n And 3)
            Data(&H18490 + n) = (Data(&H18490 + n) And &HFC) Or ((n \ 4) And 3)
        Next
        Return Data
    End Function

    Function MakeRom() As String
        Dim Path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(Path, MakeRomImage())
        Return Path
    End Function

    ''' <summary>
    ''' The main window as Sub Main makes it, shown, with Rom opened when one is given.
    ''' </summary>
    Function StartMainForm(Optional ByVal Rom As String = Nothing) As DraroRiaForm
        DraroRiaForm.MainForm = New DraroRiaForm
        DraroRiaForm.MainForm.Settings = Settings.Deserialize()
        DraroRiaForm.MainForm.Show()
        If Rom IsNot Nothing Then DraroRiaForm.MainForm.OpenRom(Rom)
        Return DraroRiaForm.MainForm
    End Function

    ''' <summary>
    ''' Hands the next modal window (a message box, say) to Answer, which closes it; a window that
    ''' is still open at the next tick, as a file dialog may be, is answered again.
    ''' </summary>
    Sub AnswerNextDialog(ByVal Answer As Action(Of Form))
        Dim Tick As New Timer With {.Interval = 50}
        Dim Answered As Form = Nothing
        AddHandler Tick.Tick, Sub()
                                  If Answered Is Nothing Then
                                      For Each f As Form In Application.OpenForms
                                          If f.Modal Then Answered = f
                                      Next
                                  ElseIf Not (Answered.Visible And Answered.Modal) Then
                                      Tick.Stop()
                                      Return
                                  End If
                                  If Answered IsNot Nothing Then Answer(Answered)
                              End Sub
        Tick.Start()
    End Sub

    ''' <summary>
    ''' Clicks the button with this text in a window, as in a file dialog.
    ''' </summary>
    Sub Press(ByVal Window As Control, ByVal Text As String)
        For Each Child As Control In Window.Controls
            If TypeOf Child Is Button AndAlso Child.Text = Text Then CType(Child, Button).PerformClick() Else Press(Child, Text)
        Next
    End Sub

    ''' <summary>
    ''' Raises a mouse event (OnMouseDown, OnMouseMove, OnMouseUp) on a control as a user would.
    ''' </summary>
    Sub Mouse(ByVal Target As Control, ByVal RaiseMethod As String, ByVal Button As MouseButtons, ByVal X As Integer, ByVal Y As Integer)
        Raise(Target, RaiseMethod, New MouseEventArgs(Button, 1, X, Y, 0))
    End Sub

    ''' <summary>
    ''' Calls a control's protected On... method, which raises that event.
    ''' </summary>
    Sub Raise(ByVal Target As Object, ByVal RaiseMethod As String, ByVal Args As Object)
        Target.GetType().GetMethod(RaiseMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {Args.GetType()}, Nothing).Invoke(Target, New Object() {Args})
    End Sub

    ''' <summary>
    ''' The colour of square Square in a tile sheet of 16-pixel squares.
    ''' </summary>
    Function SquareColor(ByVal Sheet As Image, ByVal Square As Integer) As Color
        Return CType(Sheet, Bitmap).GetPixel((Square And 7) * 16, (Square \ 8) * 16)
    End Function
End Module
