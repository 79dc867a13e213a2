Option Compare Text
Imports System.Windows.Forms

Public Class TabPageManager

#Region "タブページ関連"
    ''' <summary>
    ''' Indexed by each page's position at construction time, not by its current position in
    ''' TabPages; it keeps references to hidden pages so they can be added back.
    ''' </summary>
    Private _tabPageInfos As TabPageInfo() = Nothing
    Private _tabControl As TabControl = Nothing

    Private Class TabPageInfo
        Public TabPage As TabPage
        Public Visible As Boolean

        Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
            TabPage = page
            Visible = v
        End Sub
    End Class

    ''' <summary>
    ''' コンストラクタ、TabControlを渡す
    ''' </summary>
    ''' <param name="crl"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal crl As TabControl)
        _tabControl = crl
        'デザイン時の状態を記録
        ReDim _tabPageInfos(_tabControl.TabPages.Count - 1)
        Dim i As Integer
        For i = 0 To _tabControl.TabPages.Count - 1
            _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
        Next

    End Sub
    ''' <summary>
    ''' タブページの表示・非表示を設定
    ''' </summary>
    ''' <param name="index">対象のタブページインデックス番号（０開始）</param>
    ''' <param name="v">設定値</param>
    ''' <remarks></remarks>
    Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)
        ' Returns early when the state is unchanged, so no rebuild happens.
        If _tabPageInfos(index).Visible = v Then
            Exit Sub
        End If

        _tabPageInfos(index).Visible = v
        _tabControl.SuspendLayout()
        ' Rebuilds from the stored order so hidden pages return to their original slot: with pages
        ' 0,1,2, hiding 1 leaves 0,2, and showing it again gives 0,1,2.
        _tabControl.TabPages.Clear()
        Dim i As Integer
        For i = 0 To _tabPageInfos.Length - 1
            If _tabPageInfos(i).Visible Then
                _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
            End If
        Next
        _tabControl.ResumeLayout()

    End Sub
#End Region

End Class
