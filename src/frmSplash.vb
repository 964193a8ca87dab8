Public Class frmSplash

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' In the form's components, the timer is disposed with the form.
        components = New System.ComponentModel.Container
        components.Add(mTimer)

    End Sub

    Private WithEvents mTimer As New Timer
    Dim mCount As Integer = 1

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.TALRATRA_ICON

        ' The label counts seconds since load; the timer runs for as long as the form exists.
        mTimer.Interval = 1000
        mTimer.Start()
        lblCount.Text = mCount

        ' The picture depends on whether the clock minute is even or odd at load.
        If Now.Minute Mod 2 = 0 Then
            Me.PictureBox1.Image = My.Resources.TALRATRA01
        Else
            Me.PictureBox1.Image = My.Resources.TALRATRA02
        End If

    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTimer.Tick
        mCount = mCount + 1
        lblCount.Text = mCount
    End Sub

End Class
