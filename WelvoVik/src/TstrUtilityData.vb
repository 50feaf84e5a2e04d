' Holds two classes. The first fills a settings table for a splicer model from the row strings
' below, then adjusts it at load time: it labels the two power-supply columns in the current
' language and sets the language item's range and name from locale tables. The second records a
' tab control's pages once, so that pages can be hidden and shown again without losing their
' place.
#Region " Imports "
Imports System
Imports System.ComponentModel
Imports System.Drawing
#End Region

#Region " TstrUtilityData "
Public Class TstrUtilityData
  Inherits TStructureBase
  Private mCheckItem() As TStructureBase.strctCheckItem

  ' seq#type#start#offset#length#array#values#row#min#max#increment#syosu#name#nameJpn#notedit#title#titleJpn#unit#format
  ' Item 60 is the row that names the AC and Battery columns of the items after it.
  Private Shared ReadOnly mItemTable() As String = { _
    "0##0#0#0#1#*SplicerModel*#0#0#0#0#0####Other Settings#その他の設定##", _
    "1#enum#0#0#2#1##1#0#16#0#0#ENGLISH#英語##Language#言語##", _
    "2#date#2#0#6#1##2#0#0#0#0####Password Boot Lock From#パスワードロック開始日##", _
    "60##0#0#0#2##3#0#0#0#0####Power Supply#電源##", _
    "61#int#8#2#2#2##4#0#60#0#0#OFF#OFF##Auto Power Off#オートパワーオフ#min#0"}

  Public Sub New()
    ' Passes the row strings to the base class, which builds mcCheckItem from them.
    SetUpTable(160, 40, 100, 16, 2, mItemTable)
  End Sub

  ReadOnly Property CheckItem() As TStructureBase.strctCheckItem()
    Get
      ' Returns the base class table, not the mCheckItem field declared here.
      Return MyBase.mcCheckItem
    End Get
  End Property

#Region " Methods "

#Region " ByteToStructTable "
  'ByteToStructTableオーバーライド：結果を反映
  Public Overrides Function ByteToStructTable() As Boolean
    ' The labels for item 60 are written before the base conversion runs, so they are set whatever
    ' its result.
    If mLanguage = "JPN" Then
      MyBase.mcCheckItem(60).Value(0) = "ＡＣアダプタ"
      MyBase.mcCheckItem(60).Value(1) = "バッテリ"
    Else
      MyBase.mcCheckItem(60).Value(0) = "AC"
      MyBase.mcCheckItem(60).Value(1) = "Battery"
    End If
    Dim ret As Boolean = MyBase.ByteToStructTable()

    ' Runs even when the base call fails, so the second column always takes the first column's
    ' mode.
    Me.mColMode(1) = Me.mColMode(0)

    If ret = False Then
      Return False
    End If
    Return True
  End Function
#End Region

#Region " InitcheckItem(OVerride) "
  Public Overrides Sub InitCheckItem()
    ' The base setup comes first, since the lines below overwrite the values it set.
    MyBase.InitCheckItem()
    ' All four model columns of item 1 get the same limits and names from the locale tables at
    ' this index.
    Dim lng_idx As Integer = mLocateLanguageIndex(mLocate)

    mcCheckItem(1).Model(0).Min = mLocateLanguageMin(lng_idx)
    mcCheckItem(1).Model(0).Max = mLocateLanguageMax(lng_idx)
    mcCheckItem(1).Model(0).Name = mLocateLanguageName(lng_idx)
    mcCheckItem(1).Model(0).NameJpn = mLocateLanguageNameJpn(lng_idx)

    mcCheckItem(1).Model(1).Min = mLocateLanguageMin(lng_idx)
    mcCheckItem(1).Model(1).Max = mLocateLanguageMax(lng_idx)
    mcCheckItem(1).Model(1).Name = mLocateLanguageName(lng_idx)
    mcCheckItem(1).Model(1).NameJpn = mLocateLanguageNameJpn(lng_idx)

    mcCheckItem(1).Model(2).Min = mLocateLanguageMin(lng_idx)
    mcCheckItem(1).Model(2).Max = mLocateLanguageMax(lng_idx)
    mcCheckItem(1).Model(2).Name = mLocateLanguageName(lng_idx)
    mcCheckItem(1).Model(2).NameJpn = mLocateLanguageNameJpn(lng_idx)

    mcCheckItem(1).Model(3).Min = mLocateLanguageMin(lng_idx)
    mcCheckItem(1).Model(3).Max = mLocateLanguageMax(lng_idx)
    mcCheckItem(1).Model(3).Name = mLocateLanguageName(lng_idx)
    mcCheckItem(1).Model(3).NameJpn = mLocateLanguageNameJpn(lng_idx)
  End Sub
#End Region

#End Region
End Class
#End Region

#Region " TTabPageManager "
Public Class TTabPageManager
  Private Class TabPageInfo
    Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
      TabPage = page
      Visible = v
    End Sub
    Public TabPage As TabPage
    Public Visible As Boolean
  End Class

#Region "インテリセンス"
  Private _tabPageInfos() As TabPageInfo = Nothing
  Private _tabControl As TabControl = Nothing

#End Region

#Region "コンストラクタ"
  Public Sub New(ByVal crl As TabControl)
    _tabControl = crl
    ' Takes a snapshot of the pages, all marked visible. Pages added to the control later are not
    ' tracked.
    ReDim _tabPageInfos(0 To _tabControl.TabPages.Count - 1)
    For i As Integer = 0 To _tabControl.TabPages.Count - 1
      _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
    Next
  End Sub
#End Region

  'タブページの可視状態を切り替え
  Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)
    ' If the state is unchanged, the method returns early and the page list is not rebuilt.
    If _tabPageInfos(index).Visible = v Then
      Return
    End If
    _tabPageInfos(index).Visible = v

    _tabControl.SuspendLayout()
    ' Clears the control and adds back the visible pages in their first order, so a page shown
    ' again returns to its old position.
    _tabControl.TabPages.Clear()
    For i As Integer = 0 To _tabPageInfos.Length - 1
      If (_tabPageInfos(i).Visible) Then
        _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
      End If
    Next
    _tabControl.ResumeLayout()
  End Sub
End Class
#End Region
