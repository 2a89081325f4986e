''' <summary>
''' Answers the program's modal boxes (MsgBox, the file dialogs) as a user would.
''' </summary>
Friend Module Dialogs

    ''' <summary>The title of the last box answered.</summary>
    Public AnsweredTitle As String

    ''' <summary>
    ''' Starts a UI-thread timer before the click that opens the box. Once the box is open it types
    ''' FileName into its "File name" box, if one is given, and presses the button captioned Answer.
    ''' A box without that button is closed, so no test hangs.
    ''' </summary>
    Sub AnswerNextBox(Answer As String, Optional FileName As String = Nothing)
        Dim Tick As New Timer With {.Interval = 100}
        AddHandler Tick.Tick,
            Sub()
                Dim Box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(F) F.Modal)
                If Box Is Nothing Then Return
                Tick.Stop()
                AnsweredTitle = Box.Text
                Dim Controls = Box.Controls.Cast(Of Control)()
                If FileName IsNot Nothing Then
                    Controls.OfType(Of ComboBox)().First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso C.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                End If
                Dim Button As Button = Controls.OfType(Of Button)().FirstOrDefault(Function(B) B.Text = Answer)
                If Button Is Nothing Then Box.Close() Else Button.PerformClick()
            End Sub
        Tick.Start()
    End Sub

    ''' <summary>
    ''' Clicks a control that has no PerformClick, such as a label, as the mouse would.
    ''' </summary>
    Sub Click(Target As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
    End Sub
End Module
