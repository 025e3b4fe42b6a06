Option Explicit On
Option Strict On

Imports System.Xml.Serialization

''' <summary>オブジェクトと XML ファイルの相互変換</summary>
Public Class XmlText
    ''' <summary>オブジェクトを XML にしてファイルに書き出す</summary>
    Public Shared Sub WriteXmlFile(ByVal obj As Object, ByVal path As String)
        Using sw As New IO.StreamWriter(path, False, Text.Encoding.UTF8)
            Call New XmlSerializer(obj.GetType()).Serialize(sw, obj)
        End Using
    End Sub

    ''' <summary>XML ファイルから type のオブジェクトを読み込む</summary>
    Public Shared Function ReadXmlFile(ByVal type As Type, ByVal path As String) As Object
        Using sr As New IO.StreamReader(path)
            Return New XmlSerializer(type).Deserialize(sr)
        End Using
    End Function
End Class
