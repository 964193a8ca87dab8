Imports System.Reflection

''' <summary>
''' Helpers that drive the program's forms the way a user does: the modal dialogs that a job
''' opens are answered by the test itself, and private handlers are reached by reflection.
''' </summary>
Module TestHelpers

    ''' <summary>
    ''' Runs Answer on each form of the type named FormTypeName that Act shows, as soon as the
    ''' message loop of the modal dialog is idle, and returns how many there were.
    ''' </summary>
    Public Function AnswerDialog(ByVal FormTypeName As String, ByVal Answer As Action(Of Form), ByVal Act As Action) As Integer
        Dim answered As New List(Of Form)
        Dim handler As EventHandler = Sub(s, e)
                                          For Each f As Form In Application.OpenForms
                                              If f.GetType.Name = FormTypeName AndAlso f.Visible AndAlso Not answered.Contains(f) Then
                                                  answered.Add(f)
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
        Assert.True(answered.Count > 0, FormTypeName & " was not shown")
        Return answered.Count
    End Function

    ''' <summary>
    ''' Answers each message box that Act shows with Result and returns their texts.
    ''' </summary>
    Public Function AnswerMessageBoxes(ByVal Result As DialogResult, ByVal Act As Action) As List(Of String)
        Dim texts As New List(Of String)
        AnswerDialog("MessageBoxForm", Sub(f)
                                           texts.Add(CStr(GetPrivate(f, "msgbox_text")))
                                           f.DialogResult = Result
                                       End Sub, Act)
        Return texts
    End Function

    ''' <summary>
    ''' Types FileName into the file dialog that Act opens and confirms it.
    ''' </summary>
    Public Sub AnswerFileDialog(ByVal FileName As String, ByVal Act As Action)
        AnswerDialog("DialogForm", Sub(f)
                                       Dim dialog As Object = GetPrivate(f, "owner")
                                       CType(GetPrivate(dialog, "fileNameComboBox"), ComboBox).Text = FileName
                                       CType(GetPrivate(dialog, "openSaveButton"), Button).PerformClick()
                                   End Sub, Act)
    End Sub

    ''' <summary>
    ''' Reads a private field, also one that a base class declares.
    ''' </summary>
    Public Function GetPrivate(ByVal Target As Object, ByVal Name As String) As Object
        Dim t As Type = Target.GetType
        Do Until t.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Target)
    End Function

    ''' <summary>
    ''' Calls a private or protected method, also one that a base class declares.
    ''' </summary>
    Public Function CallPrivate(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Dim t As Type = Target.GetType
        Do Until t.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' Sets the user settings back to their defaults, so that no test sees another's recent files.
    ''' </summary>
    Public Sub ResetSettings()
        Dim settings = Global.Talratra.XMLEditor.My.MySettings.Default
        ' Under Mono, Reset left the saved values in place, so each default is written instead.
        For Each p As Configuration.SettingsProperty In settings.Properties
            If p.Attributes.Contains(GetType(Configuration.UserScopedSettingAttribute)) Then
                settings(p.Name) = Convert.ChangeType(p.DefaultValue, p.PropertyType)
            End If
        Next
        settings.Save()
    End Sub

    ''' <summary>
    ''' Types Text into Cell as the user does, leaving the cell in edit mode.
    ''' </summary>
    Public Sub TypeInto(ByVal Grid As DataGridView, ByVal Cell As DataGridViewCell, ByVal Text As String)
        Grid.CurrentCell = Cell
        Grid.BeginEdit(False)
        Grid.EditingControl.Text = Text
    End Sub

    ''' <summary>
    ''' The main window as the program starts it, shown, with XSDRepository set to Repository.
    ''' </summary>
    Public Function StartMain(Optional ByVal Repository As String = "") As frmMain
        ResetSettings()
        Dim frm As New frmMain
        Global.Talratra.XMLEditor.My.MySettings.Default.XSDRepository = Repository
        frm.Show()
        Return frm
    End Function

End Module
