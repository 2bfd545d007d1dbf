''' <summary>
''' Holds game state that the forms share: counters, options, item tables and the data folder path.
''' </summary>
Module mdlProperty

    Public KyokuCount As Integer '局数を記録する
    Public BaCount As Integer '場合を記録する
    Public Score As Integer 'スコアを記録する
    Public Ba_Pai_Sort As Boolean '場牌をソートするか否か

    Public Ke As Integer '場決定用の変数・0～3の東北西南

    Public Have_Count As Integer '所有数の判定をするためのカウンター
    Public GetCount As Integer '1玉獲り用カウンター
    Public GodHand_Pai As Integer

    ''' <summary>
    ''' Names follow the same order as ItemName, so an ItemName value indexes this array.
    ''' </summary>
    Public Item() As String = {"ゴッドハンド", "スケルトン", "イナヅモ", "リサイクル", "スーパーアイ", "スカ"}
    Public Item_Have(9) As Integer
    Public Enum ItemName
        ゴッドハンド
        スケルトン
        イナヅモ
        リサイクル
        スーパーアイ
        スカ
    End Enum
    Public DATA_PATH As String = IO.Path.Combine(Application.StartupPath, "DATA") + IO.Path.DirectorySeparatorChar
End Module
