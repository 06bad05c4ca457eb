''' <summary>
''' Answers the message boxes and dialogs an action opens: a WinForms timer finds each new one
''' among the open forms, records its text and hands it to the answer, which presses a button.
''' </summary>
Public Class Dialogs
    Public ReadOnly Property Texts As New List(Of String)

    ''' <summary>Runs Action; the message boxes it opens are answered by pressing Buttons in turn (e.g. "Yes", then "OK").</summary>
    Public Shared Function Answer(ByVal Action As Action, ByVal ParamArray Buttons() As String) As Dialogs
        Dim count As Integer = 0
        Return Handle(Sub(f)
                          Press(f, Buttons(Math.Min(count, Buttons.Length - 1)))
                          count += 1
                      End Sub, Action)
    End Function

    ''' <summary>Runs Action; every dialog it opens is handed to Handler, which must close it.</summary>
    Public Shared Function Handle(ByVal Handler As Action(Of Form), ByVal Action As Action) As Dialogs
        Dim result As New Dialogs
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not before.Contains(f) AndAlso f.Modal AndAlso f.Visible Then
                                           before.Add(f)
                                           result.Texts.Add(TextOf(f))
                                           Try
                                               Handler(f)
                                           Catch ex As Exception
                                               f.Close()
                                               Throw
                                           End Try
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            Action()
        Finally
            timer.Dispose()
        End Try
        Return result
    End Function

    ''' <summary>Runs Action and returns the text of the control ControlName of the dialog it opens, then closes it.</summary>
    Public Shared Function ShownText(ByVal ControlName As String, ByVal Action As Action) As String
        Dim text As String = Nothing
        Handle(Sub(f)
                   text = f.Controls.Find(ControlName, True).Single().Text
                   f.Close()
               End Sub, Action)
        Return text
    End Function

    ''' <summary>A message box's message (Mono keeps it in a field of its form), else the form's title.</summary>
    Private Shared Function TextOf(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
    End Function

    Public Shared Sub Press(ByVal f As Form, ByVal Button As String)
        AllButtons(f).First(Function(b) b.Text.Replace("&", "") = Button).PerformClick()
    End Sub

    Private Shared Function AllButtons(ByVal c As Control) As IEnumerable(Of Button)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) If(TypeOf x Is Button, {DirectCast(x, Button)}, AllButtons(x)))
    End Function
End Class
