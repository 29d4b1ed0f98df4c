Option Strict On
Option Explicit On
Imports System
Imports System.Drawing.Imaging

''' <summary>
''' These are shared parse and round helpers. The parse functions return a fallback value instead of
''' throwing.
''' </summary>
Public Class ClsComMath

    ''' <summary>
    ''' 日付文字列を日付型に変換する. 変換できない場合はDateTime.MinValueが返る.
    ''' </summary>
    ''' <param name="sValue">日付文字列</param>
    ''' <returns>変換した日付データ</returns>
    ''' <remarks></remarks>
    Public Shared Function DateTryParse(ByVal sValue As String) As DateTime
        ' Nothing for DateTime is DateTime.MinValue, so that is what the caller gets on empty or
        ' invalid input.
        DateTryParse = Nothing
        ' In VB the = comparison with "" is also true when sValue is Nothing.
        If sValue = "" Then
            Return Nothing
        End If

        ' TryParse uses the current culture, so the accepted date formats depend on the machine.
        If DateTime.TryParse(sValue, DateTryParse) = False Then
            DateTryParse = Nothing
        End If
    End Function

    ''' <summary>
    ''' 日付文字列を日付型に変換する. 変換できない場合はdErrorValueを返す.
    ''' </summary>
    ''' <param name="sValue">日付文字列</param>
    ''' <param name="dErrorValue">変換エラーの場合の戻り値</param>
    ''' <returns>変換した日付データ</returns>
    ''' <remarks></remarks>
    Public Shared Function DateTryParse(ByVal sValue As String, ByVal dErrorValue As DateTime) As DateTime
        If sValue = "" Then
            Return dErrorValue
        End If

        ' The function's own return variable receives the parsed value. On failure it is then
        ' replaced with dErrorValue.
        If DateTime.TryParse(sValue, DateTryParse) = False Then
            DateTryParse = dErrorValue
        End If
    End Function

    ''' <summary>
    ''' 小数点を含む数値文字列を実数に変換する. 変換できない場合は0.0が返る.
    ''' </summary>
    ''' <param name="sValue">文字列</param>
    ''' <returns>変換した実数値</returns>
    ''' <remarks></remarks>
    Public Shared Function DoubleTryParse(ByVal sValue As String) As Double
        Return DoubleTryParse(sValue, 0.0)
    End Function

    ''' <summary>
    ''' 小数点を含む数値文字列を実数に変換する. 変換できない場合はdErrorValueを返す.
    ''' </summary>
    ''' <param name="sValue">文字列</param>
    ''' <param name="dErrorValue">変換エラーの場合の戻り値</param>
    ''' <returns>変換した実数値</returns>
    ''' <remarks></remarks>
    Public Shared Function DoubleTryParse(ByVal sValue As String, ByVal dErrorValue As Double) As Double
        DoubleTryParse = 0.0
        If sValue = "" Then
            Return dErrorValue
        End If

        ' This uses the current culture's decimal and thousands separators, and an exponent such
        ' as "1E3" is accepted.
        If Double.TryParse(sValue, DoubleTryParse) = False Then
            DoubleTryParse = dErrorValue
        End If
    End Function

    ''' <summary>
    ''' 符号付整数文字列を符号付16bit整数に変換する. 変換できない場合は0が返る.
    ''' </summary>
    ''' <param name="sValue">文字列</param>
    ''' <returns>変換した符号付整数</returns>
    ''' <remarks></remarks>
    Public Shared Function Int16TryParse(ByVal sValue As String) As Int16
        Return Int16TryParse(sValue, 0)
    End Function

    ''' <summary>
    ''' 符号付整数文字列を符号付16bit整数に変換する. 変換できない場合はiErrorValueを返す.
    ''' </summary>
    ''' <param name="sValue">文字列</param>
    ''' <param name="iErrorValue">変換エラーの場合の戻り値</param>
    ''' <returns>変換した符号付整数</returns>
    ''' <remarks></remarks>
    Public Shared Function Int16TryParse(ByVal sValue As String, ByVal iErrorValue As Int16) As Int16
        Int16TryParse = 0
        If sValue = "" Then
            Return iErrorValue
        End If

        ' Out-of-range text such as "40000" fails the parse and returns iErrorValue.
        If Int16.TryParse(sValue, Int16TryParse) = False Then
            Int16TryParse = iErrorValue
        End If
    End Function

    ''' <summary>
    ''' 符号付整数文字列を符号付32bit整数に変換する. 変換できない場合は0が返る.
    ''' </summary>
    ''' <param name="sValue">文字列</param>
    ''' <returns>変換した符号付整数</returns>
    ''' <remarks></remarks>
    Public Shared Function Int32TryParse(ByVal sValue As String) As Int32
        Return Int32TryParse(sValue, 0)
    End Function

    ''' <summary>
    ''' 符号付整数文字列を符号付整数に変換する. 変換できない場合はiErrorValueを返す.
    ''' </summary>
    ''' <param name="sValue">文字列</param>
    ''' <param name="iErrorValue">変換エラーの場合の戻り値</param>
    ''' <returns>変換した符号付整数</returns>
    ''' <remarks></remarks>
    Public Shared Function Int32TryParse(ByVal sValue As String, ByVal iErrorValue As Int32) As Int32
        Int32TryParse = 0
        If sValue = "" Then
            Return iErrorValue
        End If

        If Int32.TryParse(sValue, Int32TryParse) = False Then
            Int32TryParse = iErrorValue
        End If
    End Function

    ''' <summary>
    ''' 四捨五入する
    ''' </summary>
    ''' <param name="dValue">値</param>
    ''' <param name="iDigits">丸め位置</param>
    ''' <returns>四捨五入後の値</returns>
    ''' <remarks>例) dValue=1.615  iDigits=2  戻り値=1.62</remarks>
    Public Shared Function Round(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        ' Halves round away from zero. For example, 1.25 with 1 digit gives
        ' Floor(12.5+0.5)/10=1.3, and -1.25 gives -1.3. A negative iDigits rounds to tens: 1234
        ' with -1 gives 1230.
        Dim dAdj As Double = Math.Pow(10, iDigits)

        If dValue > 0.0 Then
            Round = Math.Floor(dValue * dAdj + 0.5) / dAdj
        Else
            Round = Math.Ceiling(dValue * dAdj - 0.5) / dAdj
        End If
    End Function

    ''' <summary>
    ''' 数値を丸める(切捨て)
    ''' </summary>
    ''' <param name="dValue">値</param>
    ''' <param name="iDigits">丸め位置</param>
    ''' <returns>四捨五入後の値</returns>
    ''' <remarks>例) dValue=1.615  iDigits=2  戻り値=1.61</remarks>
    Public Shared Function RoundDown(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        ' This truncates toward zero for any iDigits. For example, 1.619 with 2 digits gives 1.61,
        ' and -1.619 gives -1.61.
        Dim dAdj As Double = Math.Pow(10, iDigits)

        If dValue > 0.0 Then
            '0より大きい場合は小数点第3位を切り捨てる
            RoundDown = Math.Floor(dValue * dAdj) / dAdj
        Else
            '0より小さい場合は小数点第3位を切上げ
            RoundDown = Math.Ceiling(dValue * dAdj) / dAdj
        End If
    End Function

    ''' <summary>
    ''' 数値を丸める(切上げ)
    ''' </summary>
    ''' <param name="dValue">値</param>
    ''' <param name="iDigits">丸め位置</param>
    ''' <returns>四捨五入後の値</returns>
    ''' <remarks>例) dValue=1.615  iDigits=2  戻り値=1.62</remarks>
    Public Shared Function RoundUp(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        ' This moves away from zero. For example, 1.611 with 2 digits gives 1.62, and -1.611 gives
        ' -1.62.
        Dim dAdj As Double = Math.Pow(10, iDigits)

        If dValue > 0.0 Then
            '0より大きい場合は小数点第3位を切り上げる
            RoundUp = Math.Ceiling(dValue * dAdj) / dAdj
        Else
            '0より小さい場合は小数点第3位を切り下げ
            RoundUp = Math.Floor(dValue * dAdj) / dAdj
        End If
    End Function
End Class
'----------------------------------------------------------------------------------------------------
' End of ClsComMath.vb
'----------------------------------------------------------------------------------------------------
