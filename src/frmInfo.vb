''' <summary>
''' About box: the FrmInfo_* texts of the resources and the program's version.
''' </summary>
Public Class frmInfo

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.Icon = My.Resources.TALRATRA_ICON

        Me.Text = My.Resources.FrmInfo_Text
        Me.lblProductName.Text = My.Resources.FrmInfo_ProductName
        Me.lblVersion.Text = My.Application.Info.Version.ToString
        Me.lblDescription.Text = My.Resources.FrmInfo_Description
        Me.lblCopyright.Text = My.Resources.FrmInfo_Copyright
        Me.lblTradeMarks.Text = My.Resources.FrmInfo_TradeMarks

    End Sub

End Class
