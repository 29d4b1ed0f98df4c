Option Strict On
Option Explicit On
Imports System
Imports System.Windows.Forms

''' <summary>
''' This saves a grid's first visible row and column when the grid is given, and restores them when
''' FirstDisplayedScrollingRefresh is called.
''' </summary>
Public Class ClsComDataGridView
    Private m_iFirstDisplayedScrollingRowIndex As Integer = -1
    Private m_iFirstDisplayedScrollingColumnIndex As Integer = -1
    Private m_oDataGridView As DataGridView

    ''' <summary>
    ''' コモンDataGridViewオブジェクトのセット
    ''' </summary>
    Public WriteOnly Property pDataGridView() As DataGridView
        Set(ByVal value As System.Windows.Forms.DataGridView)
            ' The value must not be Nothing, because its scroll position is read next.
            m_oDataGridView = value

            '現在の表示位置情報をセットする.
            m_iFirstDisplayedScrollingRowIndex = value.FirstDisplayedScrollingRowIndex
            m_iFirstDisplayedScrollingColumnIndex = value.FirstDisplayedScrollingColumnIndex
        End Set
    End Property

    ''' <summary>
    ''' コモンDataGridViewオブジェクトを指定して生成する
    ''' </summary>
    ''' <param name="oDgv">対象のDataGridView</param>
    Public Sub New(ByVal oDgv As DataGridView)
        m_oDataGridView = oDgv

        '現在の表示位置情報をセットする.
        m_iFirstDisplayedScrollingRowIndex = oDgv.FirstDisplayedScrollingRowIndex
        m_iFirstDisplayedScrollingColumnIndex = oDgv.FirstDisplayedScrollingColumnIndex
    End Sub

    ''' <summary>
    ''' With no grid, FirstDisplayedScrollingRefresh does nothing until pDataGridView is set.
    ''' </summary>
    Public Sub New()
        m_oDataGridView = Nothing
    End Sub

    ''' <summary>
    ''' DataGridView表示位置のリフレッシュが必要な場合コールする.
    ''' クラス内でコモンのDataGridViewオブジェクトを参照するのが前提
    ''' </summary>
    ''' <remarks>DataGridView.FirstDisplayedScrollingRowIndexがリフレッシュされる</remarks>
    Public Sub FirstDisplayedScrollingRefresh()
        If m_oDataGridView Is Nothing = True Then
            Return
        End If

        With m_oDataGridView
            ' A saved -1 means no row was displayed, so nothing is restored. The position is also
            ' not restored while the grid has no rows, and a grid now shorter than the saved row
            ' shows its last row. The column is only restored together with the row.
            If .RowCount > 0 AndAlso m_iFirstDisplayedScrollingRowIndex <> -1 Then
                .FirstDisplayedScrollingRowIndex = Math.Min(m_iFirstDisplayedScrollingRowIndex, .RowCount - 1)
                .FirstDisplayedScrollingColumnIndex = m_iFirstDisplayedScrollingColumnIndex
            End If
        End With
    End Sub
End Class
'----------------------------------------------------------------------------------------------------
' End of ClsComDataGridView.vb
'----------------------------------------------------------------------------------------------------
