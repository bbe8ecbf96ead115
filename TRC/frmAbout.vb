' An About dialog that builds its whole display in the constructor: it reads the product name,
' version, executable name and runtime version into fields, then writes them onto the labels. The
' event handlers only close the form or open the website.
Imports StringTools.CStringFunctions

Public Class frmAbout

#Region " Member Variables "
    Private _strApplicationTitle As String
    Private _strApplicationVersion As String
    Private _strExecutablePath As String
    Private _strDOTNET_Version As String
#End Region

#Region " Construction "

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _strApplicationTitle = My.Application.Info.ProductName
        Me.Text = String.Format("About {0}", _strApplicationTitle)

        'to be backwards compatible with the verion on 10.09.35
        Dim MinorVersion As String
        If My.Application.Info.Version.Minor < 10 Then 'see if we need to pad the minor revision with a zero
            MinorVersion = "0" & My.Application.Info.Version.Minor
        Else
            MinorVersion = My.Application.Info.Version.Minor
        End If

        _strApplicationVersion = My.Application.Info.Version.Major & "." & MinorVersion & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        _strExecutablePath = GetFileName_And_Ext_Only(System.Windows.Forms.Application.ExecutablePath)
        ' Environment.Version is the common language runtime version, not a framework product
        ' version.
        _strDOTNET_Version = System.Environment.Version.ToString()

        'Add these continuation after we add exe attributes
        Me.lblProductName.Text &= ": " & _strApplicationTitle
        ' The labels keep their designer caption and get ": value" appended.
        Me.lbProductVersion.Text &= ": " & _strApplicationVersion
        Me.lblExecutablePath.Text &= ": " & _strExecutablePath
        Me.lblCopyright.Text = My.Application.Info.Copyright & " "
        Me.lblDotNetFramework.Text &= ": " & _strDOTNET_Version

    End Sub

#End Region

#Region " Event Handlers "

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub linkLabel_Website_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel_Website.LinkClicked

        ' Process.Start on a URL hands it to the shell's default handler.
        System.Diagnostics.Process.Start("http://www.brightline.example")

    End Sub

#End Region

End Class
