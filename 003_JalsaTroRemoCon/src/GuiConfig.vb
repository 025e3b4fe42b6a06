Option Explicit On
Option Strict On

Imports JalsaTro.BaseUtil

Public Class GuiConfig
    ''' <summary>設定を保存するファイル名</summary>
    Public Const ConfigFile As String = "GuiConfig.xml"
    ''' <summary>設定を保存するファイルのフルパス</summary>
    Public Shared ReadOnly Property ConfigFileFullpath() As String
        Get
            ' The file sits in the application directory; GetDirectoryWithSeparator supplies the
            ' path before the file name is appended.
            Return File.GetDirectoryWithSeparator(My.Application.Info.DirectoryPath) & ConfigFile
        End Get
    End Property

    ''' <summary>メッセージ</summary>
    Public Message As String = "こんにちは"
    ''' <summary>ロック時のメッセージ</summary>
    Public LockMessage As String = "現在ロック中です"
    ''' <summary>ロックを解除する際に必要なパスワード</summary>
    Public LockPassword As String = "password"
    ''' <summary>強制的に終了するプロセスのリスト</summary>
    Public KillProcList() As String = {"calc", "iexplore", "kurazushi"}

    ''' <summary>設定をファイルから読み込む</summary>
    ''' <returns>読み込みが成功した場合 ConfigFileFullpath に保存されている値。
    ''' 成功しなかった場合デフォルト値。ファイルが存在しない場合は、ConfigFileの書き出しも行われる</returns>
    Public Shared Function LoadConfig() As GuiConfig
        Dim oConf As New GuiConfig
        ' When the file is missing, the defaults are written out, so the next load reads the same
        ' values from disk.
        If My.Computer.FileSystem.FileExists(ConfigFileFullpath) Then
            ' DirectCast throws if the deserialized object is not a GuiConfig.
            oConf = DirectCast(XmlText.ReadXmlFile(GetType(GuiConfig), ConfigFileFullpath), GuiConfig)
        Else
            oConf.SaveConfig()
        End If
        Return oConf
    End Function

    ''' <summary>設定をファイルに書き出す</summary>
    Public Sub SaveConfig()
        Call XmlText.WriteXmlFile(Me, ConfigFileFullpath)
    End Sub

End Class
