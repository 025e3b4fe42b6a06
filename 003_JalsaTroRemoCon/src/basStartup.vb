Option Strict On
Option Explicit On

Imports System.Windows.Forms

Module basStartup

    Public G_oServer As clsServer
    Public G_frmServer As frmServer
    Public G_frmScreens As frmScreens

    Sub main()

        ' Only an exact "/s" command line opens the editor.
        If Command() Like "/s" Then
            Dim frmEditor As New frmServerConfig
            Call frmEditor.ShowEditor()
        Else
            G_oServer = New clsServer
            G_frmScreens = New frmScreens
            G_frmServer = New frmServer
            G_frmServer.Show()

            ' Without a form argument, closing windows doesn't end this loop; only
            ' Application.Exit does.
            Application.Run()
        End If
    End Sub

End Module
