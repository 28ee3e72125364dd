' Version dialog: on load it shows the shared title plus the configured version, OK closes it, and
' the two links hand configured targets to the system's default handlers.
Imports System.Configuration

Public Class frmSKKVer

    Private Sub frmSKKVer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version comes from the "Application Version" appSettings key; if that key is absent,
        ' VB concatenation treats Nothing as empty text.
        Me.lblVerTitle.Text = strTitle & " Version " & ConfigurationSettings.AppSettings("Application Version")
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Me.Close()

    End Sub

    Private Sub linkWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWeb.LinkClicked

        ' 一度使用するとリンクの色をかえる
        Me.linkWeb.LinkVisited = True

        ' Process.Start with the configured address lets the default browser open it.
        System.Diagnostics.Process.Start(ConfigurationSettings.AppSettings("Produce Web Address"))

    End Sub

    Private Sub linkMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkMail.LinkClicked

        ' The subject joins title and version with no space between them, then adds a fixed
        ' Japanese suffix.
        System.Diagnostics.Process.Start("mailto:" _
        & ConfigurationSettings.AppSettings("Produce Mail Address") _
        & "?subject=" & strTitle & ConfigurationSettings.AppSettings("Application Version") & "について")

    End Sub
End Class
