Option Strict On
Option Explicit On 

''' <summary>
''' ListViewItemComparer は、ListView のカラムヘッダーをクリックしたときにソートする処理を実装する
''' IComparer インターフェイスを実現するクラスです。
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    ''' <summary>ソートモード</summary>
    Public Enum ComparerMode
        [String]
        [Integer]
        DateTime
    End Enum

    ''' <summary>ソートする対象のカラムインデックス</summary>
    Private _column As Integer
    ''' <summary>ソートの順番（昇順／降順／None）</summary>
    Private _order As SortOrder
    ''' <summary>ソートモード (String, Integer, DateTime)</summary>
    Private _mode As ComparerMode

    ''' <summary>カラム毎のソートモード</summary>
    Private _columnModes() As ComparerMode

    ''' <summary>カラムインデックスプロパティ</summary>
    Public Property Column() As Integer
        Get
            Return _column
        End Get
        Set(ByVal Value As Integer)
            ' Setting the same column again flips between ascending and descending, and None stays
            ' None. A different column keeps the current order.
            If _column = Value Then
                If _order = SortOrder.Ascending Then
                    _order = SortOrder.Descending
                ElseIf _order = SortOrder.Descending Then
                    _order = SortOrder.Ascending
                End If
            End If
            _column = Value
        End Set
    End Property

    ''' <summary>ソートの順番 (昇順／降順／None) プロパティ</summary>
    Public Property Order() As SortOrder
        Get
            Return _order
        End Get
        Set(ByVal Value As SortOrder)
            _order = Value 'ソート順を取得または設定
        End Set
    End Property

    ''' <summary>比較モード (文字列・数値・日付) プロパティ</summary>
    Public Property Mode() As ComparerMode
        Get
            Return _mode
        End Get
        Set(ByVal Value As ComparerMode)
            _mode = Value
        End Set
    End Property

    ''' <summary>カラム毎の Mode 設定プロパティ</summary>
    Public WriteOnly Property ColumnModes() As ComparerMode()
        Set(ByVal Value() As ComparerMode)
            _columnModes = Value
        End Set
    End Property

    ''' <summary>
    ''' コンストラクタ。ソート対象の列番号と順番、比較方法を指定できる
    ''' </summary>
    ''' <param name="col">ソートの基準となる列番号</param>
    ''' <param name="ord">ソートの順番 (昇順／降順)</param>
    ''' <param name="cmod">比較モード (文字列 or  数値)</param>
    ''' <remarks>デフォルトコンストラクタをオーバーロードすることにより、
    ''' 所定の初期化処理を行うインスタンスコンストラクタです。</remarks>
    Public Sub New(ByVal col As Integer, ByVal ord As SortOrder, ByVal cmod As ComparerMode)
        _column = col
        _order = ord
        _mode = cmod
    End Sub

    ''' <summary>
    ''' デフォルトコンストラクタ。ソート対象の列と順番をデフォルトの状態にする
    ''' </summary>
    ''' <remarks>引数がない場合の規定のコンストラクタです。</remarks>
    Public Sub New()
        _column = 0
        _order = SortOrder.Ascending
        _mode = ComparerMode.String
    End Sub

    ''' <summary>
    ''' ListViewItem の並び方を比較する比較関数
    ''' </summary>
    ''' <param name="x">比較対象のオブジェクト</param>
    ''' <param name="y">比較対象のオブジェクト</param>
    ''' <returns>比較結果。ソート順として、後のものが小さいときは正、同一のときは 0、後のものが大きいときは負<br/>
    ''' Order が昇順のとき：<br/>
    ''' x が y より小さい場合負の数<br/>
    ''' x と y が等しい場合 0<br/>
    ''' x が y より大きい場合正の数
    ''' </returns>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Stays 0 if _mode matches none of the cases.
        Dim i As Integer = 0
        Dim xx, yy As ListViewItem

        'ListView と IComparer に渡されるパラメータが違うので成型する
        xx = CType(x, ListViewItem)
        yy = CType(y, ListViewItem)

        ' A per-column mode, when the array covers this column, overrides Mode. It is stored in
        ' _mode, so Mode then reports the last column compared.
        If (Not _columnModes Is Nothing) AndAlso (_columnModes.Length > _column) Then
            _mode = _columnModes(_column)
        End If

        'ソートモードをもとに比較
        Select Case _mode
            Case ComparerMode.Integer
                '数値として比較
                i = Integer.Parse(xx.SubItems(_column).Text) - Integer.Parse(yy.SubItems(_column).Text)
            Case ComparerMode.String
                '文字列として比較
                i = String.Compare(xx.SubItems(_column).Text, yy.SubItems(_column).Text)
            Case ComparerMode.DateTime
                '日付として比較 (yyy/dd/mm hh:mm:ss or yyy/dd/mm で指定)
                'For Ver. 1.1.0
                i = DateTime.Compare(DateTime.Parse(xx.SubItems(_column).Text), DateTime.Parse(yy.SubItems(_column).Text))
        End Select

        '優先順に基づいた返り値（＋／－）にする
        If _order = SortOrder.Descending Then
            ' Descending negates the result. None returns 0, so every pair compares equal.
            i = -i
        ElseIf _order = SortOrder.None Then
            '何もしない
            i = 0
        End If

        Return i
    End Function

End Class
