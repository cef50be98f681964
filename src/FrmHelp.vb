''' <summary>
''' Help screen titled with the app name. Once Initialize runs, it shows that name and
''' _Definitions.cabVersion on two lines. Its back item brings back _MainMenuFrm, kept disabled
''' while it is shown, hides this form, then forces a garbage collection.
''' </summary>
Public Class FrmHelp
    Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        Text = My.Resources.MobileLang.AppName

    End Sub

    Public Sub Initialize()
        LblInfo.Text = String.Format("{0}{1}Version {2}", My.Resources.MobileLang.AppName, vbCrLf, _Definitions.cabVersion)
    End Sub

    Private Sub BackForm_Action()
        _MainMenuFrm.Enabled = False
        _MainMenuFrm.Show()
        Me.Hide()
        _MainMenuFrm.Enabled = True
        GC.Collect()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub
End Class
