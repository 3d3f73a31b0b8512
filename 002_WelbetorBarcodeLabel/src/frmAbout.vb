' About dialog that shows the licensed user's name from AppLicencing when one is set, opens web
' pages through Browser.Open when a link is clicked, and closes on OK.
Option Strict Off

Public Class frmAbout

    Public Sub New()
        MyBase.New()
        ' Creates the designer controls, including lbLicensedUser, which the Load handler writes
        ' to, so it must run before the form is shown.
        Me.InitializeComponent()
        'Add any constructor code after the InitializeComponent() call
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty name leaves the label's designer text in place.
        If AppLicencing.smainame <> "" Then
            Me.lbLicensedUser.Text = AppLicencing.smainame
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Browser.Open("http://www.printlab.example/", "for Welbetor Home Page")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Browser.Open("http://www.printlab.example/labelsoftware/#Order", "for Ordering online")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Browser.Open("http://www.toolmaker.example", "for GaltaRen Home Page")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing is the form's only exit action; it has no result to return.
        Me.Close()
    End Sub

End Class 'frmAbout
