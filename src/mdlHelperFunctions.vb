''' <summary>
''' Display helpers: ReduceFilePath shortens a path by dropping leading folders, and
''' EnsureFormVisible pulls a form back until part of it lies in its screen's working area.
''' </summary>
Module mdlHelperFunctions

    Public Function ReduceFilePath(ByVal Path As String, ByVal Length As Integer) As String

        Dim mPathShort As String = Path
        Dim mSeparator As String = IO.Path.DirectorySeparatorChar

        If mPathShort.Length > Length Then

            Dim mPathStart As String = ""

            If mPathShort.Contains(":\") Then
                mPathStart = mPathShort.Substring(0, 3)
            End If

            ' With Length 10, "C:\a\bb\file.txt" loses "C:\", "a\" and "bb\" to leave "file.txt",
            ' so the result "C:\...\file.txt" can still exceed Length.
            Do
                ' remove first level
                If Not mPathShort.Contains(mSeparator) Then Exit Do
                mPathShort = mPathShort.Remove(0, mPathShort.IndexOf(mSeparator) + 1)
            Loop Until mPathShort.Length < Length

            mPathShort = mPathStart & "..." & mSeparator & mPathShort

        End If

        ReduceFilePath = mPathShort

    End Function

    Public Sub EnsureFormVisible(ByVal Form As Form)

        ' Get Screen Area
        Dim mScreenArea As Rectangle = Screen.GetWorkingArea(Form)

        ' Position Form on Screen
        If Form.Top < mScreenArea.Top Then Form.Top = mScreenArea.Top
        ' Keeps at least 40 pixels below the top edge on screen, 80 pixels past the left edge and
        ' 60 before the right edge.
        If Form.Top + 40 > mScreenArea.Bottom Then Form.Top = mScreenArea.Bottom - 40
        If Form.Right - 80 < mScreenArea.Left Then Form.Left = mScreenArea.Left - Form.Width + 80
        If Form.Left + 60 > mScreenArea.Right Then Form.Left = mScreenArea.Right - 60

    End Sub

End Module
