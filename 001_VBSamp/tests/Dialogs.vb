Imports System.Reflection

' Answers the dialogs that a program shows modally: a timer on the test's thread ticks inside the
' dialog's own message loop and acts on each visible form that matches; the act closes it.
Module Dialogs

    Function WhenShown(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form)) As IDisposable
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   For Each shown As Form In Application.OpenForms
                                       If shown.Visible AndAlso match(shown) Then
                                           act(shown)
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    ' Runs act and returns the text of the message box that it showed, closed at once; Nothing if none.
    ' The text is read from the field of Mono's message box form.
    Function MessageOf(ByVal act As Action) As String
        Dim text As String = Nothing
        Using WhenShown(Function(shown) shown.GetType().Name = "MessageBoxForm",
                        Sub(shown)
                            text = CStr(shown.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(shown))
                            shown.Close()
                        End Sub)
            act()
        End Using
        Return text
    End Function

End Module
