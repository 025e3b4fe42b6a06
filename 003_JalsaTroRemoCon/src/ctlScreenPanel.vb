Option Explicit On
Option Strict On


''' <summary>
''' One client tile showing the thumbnail, name, IP address, online state and screensaver state.
''' Clicking the thumbnail opens a larger view.
''' </summary>
Public Class ctlScreenPanel
    ''' <summary>クライアント名</summary>
    Private m_strName As String
    ''' <summary>画面キャプチャーイメージ</summary>
    Private m_imgScreen As Image
    Private m_frmScreenView As frmScreenView
    ''' スクリーンセーバー起動中フラグ
    Private m_bolIsScreenSaverRunning As Boolean
    Private m_bolIsActive As Boolean
    Private m_strIpAddress As String

    ''' <summary>スクリーンセーバー起動中プロパティ</summary>
    Public Property IsScreenSaverRunning() As Boolean
        Get
            Return m_bolIsScreenSaverRunning
        End Get
        Set(ByVal Value As Boolean)
            m_bolIsScreenSaverRunning = Value
            'For Ver 1.2.0 ここから
            'コントロールがクリエートされたスレッドとこのメソッドの実行スレッドが異なっているから
            'Form1.AddClient() が呼び出されたとき例外が発生する場合があります
            If (Me.InvokeRequired) Then
                Dim d As New textChangeDelegate(AddressOf textChange)
                Me.Invoke(d, New Object() {Me.lblScreenSav, "SCR : " & Value.ToString})
            Else
                textChange(Me.lblScreenSav, "SCR : " & Value.ToString)
            End If
            'For Ver 1.2.0 ここまで
        End Set
    End Property

    ''' <summary>アクティブフラグプロパティ</summary>
    Public Property IsActive() As Boolean
        Get
            Return m_bolIsActive
        End Get
        Set(ByVal Value As Boolean)
            m_bolIsActive = Value


            '文字列設定 for Ver. 1.2.0
            Dim strActive As String
            ' The label shows "active" or "offline" text chosen from Value.
            If (Value) Then
                strActive = "アクティブ"
            Else
                strActive = "オフライン"
            End If

            If (Me.InvokeRequired) Then
                Dim d As New textChangeDelegate(AddressOf textChange)
                Me.Invoke(d, New Object() {Me.lblActive, strActive})
            Else
                textChange(Me.lblActive, strActive)
            End If

        End Set
    End Property

    ''' <summary>IP アドレスプロパティ</summary>
    Public Property IpAddress() As String
        Get
            Return m_strIpAddress
        End Get
        Set(ByVal Value As String)
            m_strIpAddress = Value

            '文字列設定 for Ver. 1.2.0
            If (Me.InvokeRequired) Then
                Dim d As New textChangeDelegate(AddressOf textChange)
                Me.Invoke(d, New Object() {Me.lblIp, Value})
            Else
                textChange(Me.lblIp, Value)
            End If

        End Set
    End Property

    ''' <summary>クライアント名プロパティ</summary>
    Public Property ClientName() As String
        Get
            Return m_strName
        End Get
        Set(ByVal Value As String)
            m_strName = Value
            ' Unlike the other setters, this one writes the label directly, so callers set it from
            ' the thread that owns the control.
            Me.lblName.Text = m_strName
        End Set
    End Property

    ''' <summary>キャプチャー画像プロパティ</summary>
    Public Property ScreenImage() As Image
        Get
            Return m_imgScreen
        End Get
        Set(ByVal Value As Image)
            m_imgScreen = Value
            ' This writes the PictureBox directly, with the same thread rule as ClientName.
            Me.pbxScreen.Image = Value
        End Set
    End Property

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub pbxScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxScreen.Click
        ' The view form is reused while it is still created. Once it has been closed, a fresh one
        ' is made.
        If IsNothing(m_frmScreenView) OrElse Not m_frmScreenView.Created Then
            m_frmScreenView = New frmScreenView
        End If

        ' The view gets a copy of the image held at click time. Later ScreenImage updates reach the
        ' open view only on the next click.
        m_frmScreenView.ShowView(ClientName, CType(ScreenImage.Clone, Image))

    End Sub

    ''' <summary>
    ''' コントロールのテキストを設定する
    ''' </summary>
    ''' <param name="ctlTarget">対象のコントロール</param>
    ''' <param name="strText">設定する文字列</param>
    Private Sub textChange(ByVal ctlTarget As Control, ByVal strText As String)
        ctlTarget.Text = strText
    End Sub

    ''' <summary>
    ''' textChangeDelegate for Ver. 1.2.0
    ''' </summary>
    ''' <param name="ctlTarget">対象のコントロール</param>
    ''' <param name="strText">設定する文字列</param>
    Private Delegate Sub textChangeDelegate(ByVal ctlTarget As Control, ByVal strText As String)

End Class
