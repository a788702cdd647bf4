' About box whose timer steps Label3's text colour through an eight-colour loop on each tick;
' clicking Button1 sets a flag so that later ticks also fade the form out until it closes.
Imports System.ComponentModel
Partial Public Class frmAbout

    Private Unload As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The loop is keyed on these eight colours, so it must start on one of them or Label3
        ' never changes colour.
        Label3.ForeColor = Color.Black
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Select Case Label3.ForeColor.ToString
            Case Color.Black.ToString : Label3.ForeColor = Color.BlueViolet
            Case Color.BlueViolet.ToString : Label3.ForeColor = Color.ForestGreen
            Case Color.ForestGreen.ToString : Label3.ForeColor = Color.Crimson
            Case Color.Crimson.ToString : Label3.ForeColor = Color.OrangeRed
            Case Color.OrangeRed.ToString : Label3.ForeColor = Color.SkyBlue
            Case Color.SkyBlue.ToString : Label3.ForeColor = Color.Green
            Case Color.Green.ToString : Label3.ForeColor = Color.MediumOrchid
            Case Color.MediumOrchid.ToString : Label3.ForeColor = Color.Black
        End Select

        ' Starting from full opacity, five ticks take it to roughly zero, which is below 0.01, so
        ' the form closes.
        If Unload Then Me.Opacity -= 0.2
        If Me.Opacity < 0.01 Then Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Unload = True
    End Sub
End Class
