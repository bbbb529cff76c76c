'代替部品: 製造元のパス認証は入手できないため、この代替はすべてのパスを拒否します。
Public Module KaniPassCheck

    '製品ID・パス方式・パスを受け取り、正しいパスなら 0、それ以外は -1 を返す
    Public Function Check_Pass(ByVal strProductID As String, ByVal intPassHoushiki As Integer, ByVal strPass As String) As Integer
        Return -1
    End Function
End Module
