Imports System.Reflection

''' <summary>
''' Helpers that drive the program's forms the way a user does: the modal dialogs that a job
''' opens are answered by the test itself, and private handlers are reached by reflection.
''' </summary>
Module TestHelpers

    ''' <summary>
    ''' Runs Answer on the first open form whose type name is FormTypeName, as soon as the
    ''' message loop of a modal dialog is idle; the test then answers the dialog that Act opens.
    ''' </summary>
    Public Sub AnswerDialog(ByVal FormTypeName As String, ByVal Answer As Action(Of Form), ByVal Act As Action)
        Dim answered As Boolean = False
        Dim handler As EventHandler = Sub(s, e)
                                          For Each f As Form In Application.OpenForms
                                              If Not answered AndAlso f.GetType.Name = FormTypeName AndAlso f.Visible Then
                                                  answered = True
                                                  Answer(f)
                                                  Exit For
                                              End If
                                          Next
                                      End Sub
        AddHandler Application.Idle, handler
        Try
            Act()
        Finally
            RemoveHandler Application.Idle, handler
        End Try
        Assert.True(answered, FormTypeName & " was not shown")
    End Sub

    ''' <summary>
    ''' Answers the next message box with Result and returns its text.
    ''' </summary>
    Public Function AnswerMessageBox(ByVal Result As DialogResult, ByVal Act As Action) As String
        Dim text As String = Nothing
        AnswerDialog("MessageBoxForm", Sub(f)
                                           text = CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                           f.DialogResult = Result
                                       End Sub, Act)
        Return text
    End Function

    ''' <summary>
    ''' Calls a private member of the program's own classes.
    ''' </summary>
    Public Function CallPrivate(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' Sets the user settings back to their defaults, so that no test sees another's recent files.
    ''' </summary>
    Public Sub ResetSettings()
        Global.Talratra.XMLEditor.My.MySettings.Default.Reset()
    End Sub

End Module
