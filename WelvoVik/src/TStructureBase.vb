' Keeps a table of check items, each describing one field of a fixed-layout byte buffer (type,
' start byte, stride, byte length, element count) plus up to sixteen display models, and moves
' values between that buffer, the items' string values and a C1FlexGrid. ByteToStructTable decodes
' mBuffer into item values through ReverseField, and StructItemToGrid lays them out with column 0
' as number, 1 as title, 2 as unit and 3 onward as one column per array element. Edits are checked
' by StructItemCheck, read back by GridToStructTable and encoded by StructTableToByte through
' ConvertField. mColMode chooses the model for each value column, and mStructIndex maps a grid
' cell back to its item, so InitializeStructItem must rebuild the index whenever column modes
' change. Fiber and sleeve type lists can be replaced by code tables read from a buffer or through
' GetIniFile/PutIniFile, held in mTypeCode, mTypeName and mTypeNameDC.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Public Class TStructureBase
    ''' <summary>
    ''' Update Structure Datatype
    ''' </summary>
    Public Structure strctInitialValue
        ''' <summary>
        ''' KeyName holds the key column text of one value column, and Value holds that column's
        ''' '|'-joined row as built by ResetInitialValue. GetInitialValue splits both on '|', so a
        ''' KeyName may list several keys.
        ''' </summary>
        Public KeyName As String
        Public Value As String
        Public Sub New(ByVal val1 As String, ByVal val2 As String)
            KeyName = val1
            Value = val2
        End Sub
        Public Sub SaveValue(ByVal val1 As String, ByVal val2 As String)
            KeyName = val1
            Value = val2
        End Sub
    End Structure

    ''' <summary>
    ''' One field of the buffer, built from a '#'-separated definition string. Start is the byte
    ''' position of element 0, Offset the stride between elements, Length the byte size (or
    ''' character limit), and array the number of elements, which is also the number of grid value
    ''' columns the item fills.
    ''' </summary>
    Public Structure strctCheckItem
        Public seq As Integer
        Public Type As String
        Public Start As Integer
        Public Offset As Integer
        Public Length As Integer
        Public array As Integer
        ''' <summary>
        ''' One string per array element. Grid column c holds element c - 3, and the text is stored
        ''' as shown to the user, with names substituted for special numbers.
        ''' </summary>
        Public Value() As String
        ''' <summary>
        ''' Parallel to Value. StructItemCheck raises a flag before validating and clears it only
        ''' when the text passes, and SetCellErrorInfo turns a raised flag into the grid's error
        ''' text.
        ''' </summary>
        Public CellError() As Boolean
        ''' <summary>
        ''' Sixteen display models; mColMode picks which one a value column uses.
        ''' </summary>
        Public Model() As strctModel
        Public Sub New(ByVal pValue As String)
            Dim cnt As Integer
            ' Layout: 0 seq, 1 type, 2 start, 3 offset, 4 length, 5 element count, 6
            ' comma-separated initial values, then twelve fields per model starting at index 7.
            ' CInt throws on any non-numeric header field, so a malformed definition ends the
            ' constructor with an exception.
            Dim wItem() As String = Split(pValue, "#")
            seq = CInt(wItem(0))
            Type = wItem(1)
            Start = CInt(wItem(2))
            Offset = CInt(wItem(3))
            Length = CInt(wItem(4))
            array = CInt(wItem(5))
            ' The model array is sized to sixteen whatever the definition holds. A model whose
            ' block is absent keeps default values: row 0, numbers 0 and strings Nothing.
            ReDim Model(15)
            ReDim CellError(array - 1)
            ReDim Value(array - 1)
            ' Initial values past the element count are dropped. Missing ones stay Nothing, except
            ' that an empty field 6 yields one empty string for element 0.
            Dim wValue() As String = Split(wItem(6), ",")
            For cnt = 0 To UBound(wValue)
                If cnt <= UBound(Value) Then
                    Value(cnt) = wValue(cnt)
                End If
            Next
            For cnt = 0 To array - 1
                CellError(cnt) = False
            Next
            For cnt = 0 To 15
                ' A model block is read only when its last field exists. For model 1 that means
                ' index 30 (1*12+18), which needs at least 31 '#'-separated fields; a partial
                ' trailing block is ignored entirely.
                If UBound(wItem) >= cnt * 12 + 18 Then
                    Model(cnt).row = CInt(wItem(cnt * 12 + 7))
                    Model(cnt).Min = CSng(wItem(cnt * 12 + 8))
                    Model(cnt).Max = CSng(wItem(cnt * 12 + 9))
                    Model(cnt).Syosu = CInt(wItem(cnt * 12 + 11))
                    Model(cnt).Name = wItem(cnt * 12 + 12)
                    Model(cnt).NameJpn = wItem(cnt * 12 + 13)
                    Model(cnt).NotEdit = wItem(cnt * 12 + 14)
                    Model(cnt).Title = wItem(cnt * 12 + 15)
                    Model(cnt).TitleJpn = wItem(cnt * 12 + 16)
                    Model(cnt).Unit = wItem(cnt * 12 + 17)
                    Model(cnt).Format = wItem(cnt * 12 + 18)
                    ' Increment sits at block offset 3 (index cnt*12+10), between Max and Syosu,
                    ' even though it is assigned last.
                    Model(cnt).Increment = CInt(wItem(cnt * 12 + 10))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Min, Max and Increment are integers scaled by 10^Syosu, so Min 50 with Syosu 1 means
        ''' 5.0. A row of 999 keeps the item off the grid. The NotEdit codes read in this class are:
        ''' empty for editable, 7 for a label row, 8 and 10 for rows shown through ValueToText, 99
        ''' for hidden, and 2 for a value that StructTableToByte still writes.
        ''' </summary>
        Public Structure strctModel
            Public row As Int32
            Public Min As Single
            Public Max As Single
            Public Increment As Int32
            Public Syosu As Int32
            Public Name As String
            Public NameJpn As String
            Public NotEdit As String
            Public Title As String
            Public TitleJpn As String
            Public Unit As String
            Public Format As String
        End Structure
    End Structure
    ''' <summary>
    ''' Set by a successful ByteToStructTable pass. SetUpTable clears it.
    ''' </summary>
    Public mGetData As Boolean
    ''' <summary>
    ''' Filled by InitializeStructItem as (value column, grid row) to item index. A cell that no
    ''' item claims reads 0, so lookups for such cells land on item 0.
    ''' </summary>
    Public mStructIndex(,) As Int32 'Grid Row by colmode and structure index
    ''' <summary>
    ''' One entry per value column. It is changed by ByteToStructTable and GridToStructTable when a
    ''' model field is present, or reset to 0 when none is.
    ''' </summary>
    Public mColMode() As Int32 'Grid Column mode by splicer
    ''' <summary>
    ''' ShowData clears this flag and ItemCheck sets it, so it records whether any cell was checked
    ''' since the grid was last drawn.
    ''' </summary>
    Public mUpdateItem As Boolean
    Public mTitleWidth As Int32
    Public mUnitWidth As Int32
    Public mItemWidth As Int32
    Public mBufferSize As Int32
    ''' <summary>
    ''' The byte image that ByteToStructTable reads and StructTableToByte writes in place.
    ''' SetUpTable sizes it to mBufferSize bytes.
    ''' </summary>
    Public mBuffer() As Byte 'Struct Buffer
    Public mIniBuffer() As Byte 'Struct Initial Buffer
    Public mEditFlg() As Int32 '0=View 1=input
    Public mUpdownReadOnly As Boolean
    ''' <summary>
    ''' Indexed by splicer model minus 1 and then a setting row. Each entry is a comma list whose
    ''' last element is a model index and whose earlier elements are keywords matched by SetColMode.
    ''' </summary>
    Public mModeSetting(,) As String
    ''' <summary>
    ''' The item, and the grid row in GridToStructTable, whose value selects the column modes. A
    ''' negative value means no such field exists, and column 0 then uses mode 0.
    ''' </summary>
    Public mModelFieldNo As Int32
    Public mDefaultMode As Int32
    ''' <summary>
    ''' 0 means no model is assigned: SetColMode returns mDefaultMode at once. Higher values index
    ''' mSplicerName directly and select row mSplicerModel - 1 of mModeSetting.
    ''' </summary>
    Public mSplicerModel As Integer
    ''' <summary>
    ''' Returns the value stored for pKey at field index pFieldIndex, where the index counts items
    ''' from 2 as in ResetInitialValue. For example, pFieldIndex 4 reads wArray(2), which holds item
    ''' 4's value. Indexes 0 and 1 return "", as does a key with no match. mcInitialValue must
    ''' already be filled.
    ''' </summary>
    Public Function GetInitialValue(ByVal pKey As String, ByVal pFieldIndex As Integer) As String
        Dim wArray() As String
        Dim wKey() As String
        Dim i As Integer, k As Integer
        Dim wRtn As String = ""

        If pFieldIndex > 1 Then
            For i = 0 To UBound(mcInitialValue)
                wKey = Split(mcInitialValue(i).KeyName, "|")
                For k = 0 To UBound(wKey)
                    If wKey(k) = pKey Then
                        wArray = Split(mcInitialValue(i).Value, "|")
                        ' A row with too few fields ends only the key loop; the outer loop still
                        ' checks later entries.
                        If UBound(wArray) < pFieldIndex - 2 Then
                            Exit For
                        End If
                        wRtn = wArray(pFieldIndex - 2)

                        Exit For
                    End If
                Next
                ' The scan stops at the first entry that gives a non-empty text. An entry whose
                ' field is empty lets the search continue to later entries with the same key.
                If wRtn <> "" Then Exit For
            Next
        End If
        Return wRtn
    End Function

    Public mLocate As Integer
    ''' <summary>
    ''' Each element is one comma-separated list. The second list leaves one position empty, so
    ''' later names keep the same positions as in the first. mLocateLanguageNameJpn follows the same
    ''' element and position layout.
    ''' </summary>
    Public mLocateLanguageName() As String = {"ENGLISH,JAPANESE,ESPANOL,GERMAN,FRENCH,KOREAN,CHINESE,ITALIAN,DANISH,SWEDISH,NORWEGIAN,POLISH,PORTUGUESE,TURKISH,THAILAND,RUSSIAN,VIETNUM,FINNISH,GREEK,CEZCH,ROMANIAN,HUNGARIAN,PERSIAN", _
                                              "ENGLISH,JAPANESE,ESPANOL,GERMAN,FRENCH,KOREAN,CHINESE,ITALIAN,DANISH,SWEDISH,NORWEGIAN,POLISH,PORTUGUESE,TURKISH,THAILAND,,VIETNUM,FINNISH,GREEK,CEZCH,ROMANIAN,HUNGARIAN,PERSIAN", _
                                              "CHINESE", _
                                              "ENGLISH", "RUSSIAN", "JAPANESE"}
    Public mLocateLanguageNameJpn() As String = {"英語,日本語,スペイン語,ドイツ語,フランス語,韓国語,中国語,イタリア語,デンマーク語,スウェーデン語,ノルウェー語,ポーランド語,ポルトガル語,トルコ語,タイ語,ロシア語,ベトナム語,フィンランド語,ギリシャ語,チェコ語,ルーマニア語,ハンガリー語,ペルシャ語", _
                                                 "英語,日本語,スペイン語,ドイツ語,フランス語,韓国語,中国語,イタリア語,デンマーク語,スウェーデン語,ノルウェー語,ポーランド語,ポルトガル語,トルコ語,タイ語,,ベトナム語,フィンランド語,ギリシャ語,チェコ語,ルーマニア語,ハンガリー語,ペルシャ語", _
                                                 "中国語", "英語", "ロシア語", "日本語"}

    Public mLocateLanguageIndex() As Integer = {5, 1, 1, 2, 1, 3, 0, 1, 1, 1, 4, 1}

    Public mLocateLanguageMin() As Integer = {0, 0, 6, 0, 15, 1}
    Public mLocateLanguageMax() As Integer = {16, 16, 6, 0, 15, 1}
    Public mLanguage As String
    ''' <summary>
    ''' Index 0 is the placeholder for an unassigned model. StructItemToGrid replaces a type-less
    ''' item's value with mSplicerName(mSplicerModel) when the value is the *SplicerModel* marker or
    ''' any name in this list.
    ''' </summary>
    Public mSplicerName() As String = {"NotAssigned", "VALBEVIK60S", "VALBEVIK18S", "VALBEVIK60R", "VALBEVIK18R"}
    ''' <summary>
    ''' When positive, it replaces the element count of every multi-element item in
    ''' StructItemToGrid. ByteToStructTable applies it only when it is above 1.
    ''' </summary>
    Public mMaxDataCount As Integer = 0
    Public mInitialied As Boolean
    ''' <summary>
    ''' Hook run at the end of SetUpTable, after mcCheckItem is filled; it does nothing here.
    ''' </summary>
    Public Overridable Sub InitCheckItem()

    End Sub
    ''' <summary>
    ''' Rebuilds mStructIndex from the current mColMode. It must run after any column mode change,
    ''' otherwise lookups from grid cells reach the item laid out under the old mode.
    ''' </summary>
    Public Sub InitializeStructItem()

        Dim colcnt As Int32
        Dim cnt1 As Int32
        ' ReDim discards the previous map, so cells no longer claimed fall back to item 0.
        ReDim mStructIndex(2000, 2000)
        For cnt1 = 0 To UBound(mcCheckItem)
            For colcnt = 0 To UBound(mColMode)
                ' Rows marked 999 are left out. When two items claim the same cell, the later item
                ' index wins.
                If mcCheckItem(cnt1).Model(mColMode(colcnt)).row <> 999 Then
                    mStructIndex(colcnt, mcCheckItem(cnt1).Model(mColMode(colcnt)).row) = cnt1 'Index : Column - Row
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Filled by ResetInitialValue and read by GetInitialValue. When it is Nothing,
    ''' EraseFiberCountFromName returns a fixed name list instead of editing the one it is given.
    ''' </summary>
    Public mcInitialValue() As strctInitialValue
    ''' <summary>
    ''' Sixteen-slot snapshot of one item's model limits and names, matching Model(15).
    ''' SaveCheckItem fills it and ResetCheckItem restores it. The limits are kept as Integer, so
    ''' fractional Min and Max values come back as whole numbers.
    ''' </summary>
    Private mIniMin(15) As Integer
    Private mIniMax(15) As Integer
    Private mIniName(15) As String
    Private mIniNameJpn(15) As String
    ''' <summary>
    ''' Assigns the cell at (model row, pCol) one of the styles registered by StructItemToGrid,
    ''' chosen by item type, Increment and Syosu. Only enum and bool items get a new style of their
    ''' own here. A hidden row (999 or above) gets nothing.
    ''' </summary>
    Public Sub InitCellStyle(ByRef pStructGrid As C1.Win.C1FlexGrid.C1FlexGrid, _
                                 ByVal pCheckItem() As strctCheckItem, _
                                 ByVal pItemIndex As Integer, _
                                 ByVal pCol As Integer)

        Dim CellType As C1.Win.C1FlexGrid.CellStyle
        Dim colMode As Integer
        Dim row As Integer

        ' Value columns start at grid column 3, so column 3 uses mColMode(0).
        colMode = mColMode(pCol - 3)
        row = pCheckItem(pItemIndex).Model(colMode).row
        If row >= 999 Then Exit Sub

        If pCheckItem(pItemIndex).Type = "date" Then
            pStructGrid.SetCellStyle(row, pCol, "Date")
            Exit Sub
        End If
        If pCheckItem(pItemIndex).Type = "datetime" Then
            pStructGrid.SetCellStyle(row, pCol, "DateTime")
            Exit Sub
        End If

        ' A positive Increment wins over type: the cell uses the NumericUpDown style that
        ' StructItemToGrid registered for this grid row, for example "NUD12" for row 12.
        If pCheckItem(pItemIndex).Model(colMode).Increment > 0 Then
            pStructGrid.SetCellStyle(row, pCol, "NUD" & row.ToString)
            Exit Sub
        End If
        If pCheckItem(pItemIndex).Type = "enum" Or pCheckItem(pItemIndex).Type = "bool" Or pCheckItem(pItemIndex).Type = "int" Or pCheckItem(pItemIndex).Type = "long" _
             Or pCheckItem(pItemIndex).Type = "double" Or pCheckItem(pItemIndex).Type = "float" Then
            ' int and long values with Syosu 1 to 3 get a decimal style, because ReverseField
            ' shows such integers divided by 10^Syosu. A Syosu above 3 leaves the cell without a
            ' numeric style.
            If pCheckItem(pItemIndex).Type = "int" Or pCheckItem(pItemIndex).Type = "long" Then
                If pCheckItem(pItemIndex).Model(colMode).Syosu = 0 Then
                    pStructGrid.SetCellStyle(row, pCol, "INT")
                    Exit Sub
                End If
                If pCheckItem(pItemIndex).Model(colMode).Syosu = 1 Then
                    pStructGrid.SetCellStyle(row, pCol, "SNG1")
                End If
                If pCheckItem(pItemIndex).Model(colMode).Syosu = 2 Then
                    pStructGrid.SetCellStyle(row, pCol, "SNG2")
                End If
                If pCheckItem(pItemIndex).Model(colMode).Syosu = 3 Then
                    pStructGrid.SetCellStyle(row, pCol, "SNG3")
                End If
                Exit Sub
            ElseIf pCheckItem(pItemIndex).Type = "float" Or pCheckItem(pItemIndex).Type = "double" Then
                If pCheckItem(pItemIndex).Model(colMode).Syosu = 0 Then
                    pStructGrid.SetCellStyle(row, pCol, "SNG0")
                End If
                If pCheckItem(pItemIndex).Model(colMode).Syosu = 1 Then
                    pStructGrid.SetCellStyle(row, pCol, "SNG1")
                End If
                If pCheckItem(pItemIndex).Model(colMode).Syosu = 2 Then
                    pStructGrid.SetCellStyle(row, pCol, "SNG2")
                End If
                If pCheckItem(pItemIndex).Model(colMode).Syosu = 3 Then
                    pStructGrid.SetCellStyle(row, pCol, "SNG3")
                    Exit Sub
                End If
            ElseIf pCheckItem(pItemIndex).Type = "enum" Or pCheckItem(pItemIndex).Type = "bool" Then
                Dim StyleName As String
                Dim ComboList As String

                Dim pInt As Integer

                ' One style per item and column, named with two-digit numbers: item 7 in column 3
                ' gives "enum0703". The combo list is the model's name list with commas turned
                ' into the '|' separators the grid expects.
                StyleName = "enum" & pItemIndex.ToString("00") & pCol.ToString("00")
                CellType = pStructGrid.Styles.Add(StyleName)
                CellType.DataType = System.Type.GetType("System.String")
                If mLanguage = "JPN" Then
                    ComboList = Replace(pCheckItem(pItemIndex).Model(colMode).NameJpn, ",", "|")
                Else
                    ComboList = Replace(pCheckItem(pItemIndex).Model(colMode).Name, ",", "|")
                End If
                ' For these type lists in column 3 only, the text before the first separator is
                ' cut off. "BLANK|SM|MM" gives InStr 6 and Mid(…, 6, 6), which is "|SM|MM", so the
                ' first entry is dropped and the separator stays in front.
                If pCheckItem(pItemIndex).Model(colMode).Title = "Fiber Type(Fiber Count)" Or pCheckItem(pItemIndex).Model(colMode).Title = "Fiber Type" Or pCheckItem(pItemIndex).Model(colMode).Title = "Sleeve Type" Then
                    If pCol = 3 Then
                        pInt = InStr(ComboList, "|", CompareMethod.Text)
                        ComboList = Mid(ComboList, pInt, ComboList.Length - (pInt - 1))
                    End If
                End If

                CellType.ComboList = ComboList
                pStructGrid.SetCellStyle(row, pCol, StyleName)
                Exit Sub
            End If

        End If

    End Sub
    ''' <summary>
    ''' Clears the grid and fills it from mcCheckItem under the current column modes. It registers
    ''' the shared styles that InitCellStyle names, then writes number, title, unit and one value
    ''' cell per element. It returns False on success and True if any step throws.
    ''' </summary>
    Public Overridable Function StructItemToGrid(ByRef pStructGrid As C1FlexGrid, ByVal pUser As Boolean) As Boolean
        Dim colcnt As Int32
        Dim cnt1 As Integer, cnt2 As Integer
        Dim styDate As CellStyle, styDateTime As CellStyle
        Dim style1 As CellStyle, style2 As CellStyle, style3 As CellStyle, style0 As CellStyle
        Dim styNUD As CellStyle
        Dim grdRow As Integer
        Dim iArray As Integer
        Dim wFlg As Boolean = True
        ' The index must match mColMode before cells are placed, because ValueToText looks items
        ' up through it.
        Call InitializeStructItem()
        pStructGrid.EditOptions = EditFlags.None
        styDate = pStructGrid.Styles.Add("Date")
        styDate.DataType = System.Type.GetType("System.DateTime")
        styDate.Format = "yyyy/MM/dd"
        styDateTime = pStructGrid.Styles.Add("DateTime")
        styDateTime.DataType = System.Type.GetType("System.DateTime")
        styDateTime.Format = "yyyy/MM/dd HH:mm:ss"

        ' SNG0 to SNG3 show 0 to 3 decimals and INT shows whole numbers. InitCellStyle refers to
        ' these names, so they must exist before any value cell is styled.
        style0 = pStructGrid.Styles.Add("SNG0")
        style0.DataType = System.Type.GetType("System.Single")
        style0.Format = "0"
        style1 = pStructGrid.Styles.Add("SNG1")
        style1.DataType = System.Type.GetType("System.Single")
        style1.Format = "0.0"

        style2 = pStructGrid.Styles.Add("SNG2")
        style2.DataType = System.Type.GetType("System.Single")
        style2.Format = "0.00"

        style3 = pStructGrid.Styles.Add("SNG3")
        style3.DataType = System.Type.GetType("System.Single")
        style3.Format = "0.000"

        styNUD = pStructGrid.Styles.Add("INT")
        styNUD.DataType = System.Type.GetType("System.Int32")
        styNUD.Format = "0"
        Try
            For cnt1 = 0 To pStructGrid.Rows.Count - 1
                For cnt2 = 0 To pStructGrid.Cols.Count - 1
                    pStructGrid(cnt1, cnt2) = ""
                Next
            Next

            For cnt1 = 0 To mcCheckItem.Length - 1
                iArray = mcCheckItem(cnt1).array
                ' With mMaxDataCount set, multi-element items fill that many columns whatever
                ' their own count.
                If mcCheckItem(cnt1).array > 1 And mMaxDataCount > 0 Then
                    iArray = mMaxDataCount
                End If

                For colcnt = 0 To iArray - 1
                    ' A negative row or NotEdit 99 keeps the element off the grid. Row 999 is
                    ' filtered just below.
                    If mcCheckItem(cnt1).Model(mColMode(colcnt)).row >= 0 And Not (mcCheckItem(cnt1).Model(mColMode(colcnt)).NotEdit = "99") Then
                        grdRow = mcCheckItem(cnt1).Model(mColMode(colcnt)).row
                        If grdRow <> 999 Then
                            ' NotEdit 7 makes a label row: the value cell shows the model's name
                            ' text rather than the stored value.
                            If mcCheckItem(cnt1).Model(mColMode(colcnt)).NotEdit = "7" Then
                                pStructGrid(grdRow, 0) = mcCheckItem(cnt1).Model(mColMode(colcnt)).row.ToString
                                If mLanguage = "JPN" Then
                                    pStructGrid(grdRow, 1) = mcCheckItem(cnt1).Model(mColMode(colcnt)).TitleJpn
                                    pStructGrid(grdRow, 3 + colcnt) = mcCheckItem(cnt1).Model(mColMode(colcnt)).NameJpn
                                Else
                                    pStructGrid(grdRow, 1) = mcCheckItem(cnt1).Model(mColMode(colcnt)).Title
                                    pStructGrid(grdRow, 3 + colcnt) = mcCheckItem(cnt1).Model(mColMode(colcnt)).Name
                                End If
                                pStructGrid(grdRow, 2) = mcCheckItem(cnt1).Model(mColMode(colcnt)).Unit
                            ElseIf mcCheckItem(cnt1).Model(mColMode(colcnt)).NotEdit = "8" Or mcCheckItem(cnt1).Model(mColMode(colcnt)).NotEdit = "10" Then
                                pStructGrid(grdRow, 0) = mcCheckItem(cnt1).Model(mColMode(colcnt)).row.ToString
                                If mLanguage = "JPN" Then
                                    pStructGrid(grdRow, 1) = mcCheckItem(cnt1).Model(mColMode(colcnt)).TitleJpn
                                Else
                                    pStructGrid(grdRow, 1) = mcCheckItem(cnt1).Model(mColMode(colcnt)).Title
                                End If
                                pStructGrid(grdRow, 2) = mcCheckItem(cnt1).Model(mColMode(colcnt)).Unit
                                pStructGrid(grdRow, 3 + colcnt) = ValueToText(grdRow, 3 + colcnt)

                            Else
                                ' A type-less item holds no buffer data. Column 0 shows a blank,
                                ' and its value may be replaced by the current splicer model name.
                                If mcCheckItem(cnt1).Type = "" Then
                                    pStructGrid(grdRow, 0) = " "
                                    If mcCheckItem(cnt1).Value(colcnt) = "*SplicerModel*" Or Array.IndexOf(mSplicerName, mcCheckItem(cnt1).Value(colcnt)) >= 0 Then
                                        mcCheckItem(cnt1).Value(colcnt) = mSplicerName(mSplicerModel)
                                    End If
                                Else
                                    pStructGrid(grdRow, 0) = mcCheckItem(cnt1).Model(mColMode(colcnt)).row.ToString
                                End If

                                If mLanguage = "JPN" Then
                                    pStructGrid(grdRow, 1) = mcCheckItem(cnt1).Model(mColMode(colcnt)).TitleJpn
                                Else
                                    pStructGrid(grdRow, 1) = mcCheckItem(cnt1).Model(mColMode(colcnt)).Title
                                End If
                                pStructGrid(grdRow, 2) = mcCheckItem(cnt1).Model(mColMode(colcnt)).Unit
                                ' A positive Increment gives this row its own NumericUpDown
                                ' editor. The row's style is shared across columns, so the last
                                ' column processed sets the editor limits.
                                If mcCheckItem(cnt1).Model(mColMode(colcnt)).Increment > 0 Then
                                    Dim nud As Object = New System.Windows.Forms.NumericUpDown


                                    styNUD = pStructGrid.Styles.Add("NUD" & grdRow.ToString)
                                    nud.BackColor = Color.LightSkyBlue
                                    nud.TextAlign = HorizontalAlignment.Right
                                    nud.ReadOnly = mUpdownReadOnly
                                    ' The limits are scaled by 10^Syosu. For example, Min 50, Max
                                    ' 250, Increment 5 and Syosu 1 give 5.0 to 25.0 in steps of
                                    ' 0.5 with one decimal place.
                                    nud.Minimum = mcCheckItem(cnt1).Model(mColMode(colcnt)).Min / 10 ^ mcCheckItem(cnt1).Model(mColMode(colcnt)).Syosu
                                    nud.Maximum = mcCheckItem(cnt1).Model(mColMode(colcnt)).Max / 10 ^ mcCheckItem(cnt1).Model(mColMode(colcnt)).Syosu
                                    nud.Increment = mcCheckItem(cnt1).Model(mColMode(colcnt)).Increment / 10 ^ mcCheckItem(cnt1).Model(mColMode(colcnt)).Syosu
                                    nud.DecimalPlaces = mcCheckItem(cnt1).Model(mColMode(colcnt)).Syosu
                                    styNUD.Editor = nud
                                End If
                                ' Empty values get no cell style and stay blank.
                                If mcCheckItem(cnt1).Value(colcnt) <> "" Then
                                    Call InitCellStyle(pStructGrid, mcCheckItem, cnt1, 3 + colcnt)
                                    pStructGrid(grdRow, 3 + colcnt) = mcCheckItem(cnt1).Value(colcnt)
                                    ' The date is compared as text. A value that sorts before the
                                    ' literal is shown as OFF, and ConvertField later turns OFF
                                    ' back into its fixed fallback timestamp.
                                    If mcCheckItem(cnt1).Type = "date" And mcCheckItem(cnt1).Model(mColMode(colcnt)).Title = "Password Boot Lock From" Then
                                        If mcCheckItem(cnt1).Value(colcnt) < "2008/01/01" Then
                                            pStructGrid.SetCellStyle(grdRow, 3 + colcnt, "RightCenter")
                                            pStructGrid(grdRow, 3 + colcnt) = "OFF"
                                        End If
                                    End If

                                End If
                            End If
                        End If 'If grdRow <> 999 Then
                    End If

                Next colcnt

            Next cnt1
            pStructGrid.EditOptions = EditFlags.None
            pStructGrid.Row = 0 : pStructGrid.Col = 0
            pStructGrid.Refresh()
            ' Reached only when every item was placed; the Catch path leaves the flag True.
            wFlg = False

        Catch ex As Exception
            pStructGrid.EditOptions = EditFlags.None
            wFlg = True
        End Try
        Return wFlg
    End Function
    ''' <summary>
    ''' Decodes one field of pMbuf at pPosition into display text in pField and sets pLength to the
    ''' bytes the type occupies. For ubyte, pLength is read instead as the field size. It returns
    ''' False on success; on any exception it returns True with pField empty.
    ''' </summary>
    Public Function ReverseField(ByVal pType As String, _
                                 ByVal pMbuf() As Byte, _
                                 ByVal pPosition As Int32, _
                                 ByVal pFormat As String, _
                                 ByRef pLength As Integer, _
                                 ByRef pField As String, _
                                 ByVal pName As String, _
                                 ByVal pMinValue As Integer, _
                                 ByVal pSyosu As Integer, _
                                 ByVal pTitle As String) As Boolean
        Dim pValue As String = ""
        Dim posCnt As Int32
        Dim wBit As String
        Dim wVal As Integer
        Dim wCnt As Integer
        Dim wCol As Integer
        Dim wShort As Integer
        Dim wLength As Integer
        Dim wSng As Single
        Dim wLong As Long
        Dim wDbl As Double
        Dim wName() As String
        Dim wConvName As String
        Try
            If pType = "int" Or pType = "short" Or pType = "enum" Then
                pLength = 2

                ' int, short and enum fields are two bytes, read through ReverseToInteger.
                wShort = ReverseToInteger(pMbuf, pPosition)
                If pType = "enum" Then
                    ' The Unknown text keeps the raw value from before any shift, so ConvertField
                    ' can parse the number back out and write the same code.
                    wConvName = "Unknown[" & wShort.ToString & "]"
                    wName = Split(pName, ",")
                    ' A negative minimum shifts codes to list positions. With Min -3, a raw -3
                    ' selects name 0 and a raw 2 selects name 5, which is undone by ConvertField
                    ' adding pMin.
                    If pMinValue < 0 Then
                        wShort = wShort + pMinValue * -1
                    End If
                    pValue = ""
                    ' Fiber and sleeve type fields have two mappings. Without a code table, a code
                    ' at or above a positive minimum becomes code - Min + 1 (Min 10, code 12 gives
                    ' name 3). With a table, the code is looked up in mTypeCode and shown as the
                    ' matching mTypeNameDC entry, or as Unknown[code] when it is absent.
                    If pTitle = "Fiber Type(Fiber Count)" Or pTitle = "Fiber Type" Or pTitle = "Sleeve Type" Then
                        If mTypeCode Is Nothing Then
                            If pMinValue > 0 And pMinValue <= wShort Then
                                wShort = wShort - pMinValue + 1
                            End If
                        Else
                            pValue = wConvName
                            For wCol = 0 To UBound(mTypeCode)
                                If wShort = mTypeCode(wCol) Then
                                    pValue = mTypeNameDC(wCol)
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    If pValue = "" Then
                        ' An out-of-range position shows Unknown[raw]. Language fields fall back
                        ' to the first name instead.
                        If wShort > UBound(wName) Or wShort < 0 Then
                            If pTitle = "Language" Then
                                pValue = wName(0)
                            Else
                                pValue = wConvName
                            End If
                        Else
                            pValue = wName(wShort)
                            If pValue = "" Then
                                pValue = wConvName
                            End If
                        End If
                    End If
                ElseIf pSyosu > 0 Then
                    ' Integers with decimals are stored scaled: 125 with Syosu 2 shows 1.25 in
                    ' pFormat.
                    wSng = wShort / 10 ^ pSyosu
                    pValue = wSng.ToString(pFormat)
                Else
                    pValue = wShort.ToString(pFormat)
                End If
            End If 'If pType="int" Or pType="short" Then

            If pType = "byte" Then
                pLength = 1
                wVal = pMbuf(pPosition)
                pValue = wVal.ToString
            End If

            If pType = "float" Then
                pLength = 4
                wSng = ReverseToSingle(pMbuf, pPosition)
                pValue = wSng.ToString(pFormat)
            End If
            If pType = "ulong" Or pType = "long" Then
                pLength = 4
                wLong = ReverseToInt32(pMbuf, pPosition)
                pValue = wLong.ToString(pFormat)
            End If
            If pType = "double" Then
                pLength = 8
                wDbl = ReverseToDouble(pMbuf, pPosition)
                pValue = wDbl.ToString(pFormat)
            End If
            ' ubyte uses the caller's pLength. A one-byte field is read as a number, scaled like
            ' int when Syosu is set; a longer one is read as text through ReverseToString.
            If pType = "ubyte" Then
                wLength = pLength
                If pLength = 1 Then
                    wCnt = pMbuf(pPosition)
                    If pSyosu > 0 Then
                        wSng = wCnt / 10 ^ pSyosu
                        pValue = wSng.ToString(pFormat)
                    Else
                        pValue = wCnt.ToString
                    End If
                Else
                    pValue = ReverseToString(pMbuf, pPosition, pLength)
                End If
            End If

            ' A zero byte shows the first name in the comma list and any other byte shows the
            ' second, so the list needs at least two entries.
            If pType = "bool" Then
                pLength = 1
                wName = Split(pName, ",")
                If pMbuf(pPosition) = 0 Then
                    pValue = wName(0)
                Else
                    pValue = wName(1)
                End If
            End If
            ' The six-byte value comes back as a number printed with at least 13 digits. Digits
            ' 1-2 give the two-digit year (prefixed with 20), 3-4 the month, 5-6 the day and 7-12
            ' the time. A date field keeps only the first six digits.
            If pType = "datetime" Or pType = "date" Then
                pLength = 6
                wDbl = ReverseToDate(pMbuf, pPosition)

                pValue = wDbl.ToString("0000000000000")
                If pType = "datetime" Then
                    pValue = "20" & Mid(pValue, 1, 2) & "/" & Mid(pValue, 3, 2) & "/" & Mid(pValue, 5, 2) & " " & Mid(pValue, 7, 2) & ":" & Mid(pValue, 9, 2) & ":" & Mid(pValue, 11, 2)
                Else
                    pValue = "20" & Mid(pValue, 1, 2) & "/" & Mid(pValue, 3, 2) & "/" & Mid(pValue, 5, 2)
                End If

            End If 'If pType = "date" Then

            ' Each byte becomes eight binary digits with the first byte leftmost: bytes 5 and 1
            ' give "0000010100000001".
            If pType = "bit" Then
                wBit = ""
                For posCnt = 0 To pLength - 1
                    wVal = pMbuf(pPosition + posCnt)
                    wBit = wBit & Right("00000000" & Convert.ToString(wVal, 2), 8)
                Next
                wLength = pLength
                pValue = wBit
            End If
            pField = pValue
            ReverseField = False
        Catch
            pField = ""
            ReverseField = True
        End Try
    End Function
    ''' <summary>
    ''' Decodes every typed item of mBuffer into its Value strings, element by element, and updates
    ''' mColMode when the model field is reached. On the first field that fails it shows message 0
    ''' and returns True; on success it sets mGetData and returns False.
    ''' </summary>
    Public Overridable Function ByteToStructTable() As Boolean
        Dim structIdx As Integer, aryCnt As Integer
        Dim wArray As Integer, wLength As Integer, colMode As Integer
        Dim wPosition As Integer
        Dim wMin As Single, wMax As Single, wSng As Single
        Dim wMode() As String
        Dim wField As String, wFormat As String
        Dim wNameList() As String
        Dim wName As String, wType As String
        Dim wFlg As Boolean = True
        Try
            For structIdx = 0 To UBound(mcCheckItem)
                wType = mcCheckItem(structIdx).Type
                If wType = "" Then Continue For 'skip
                wLength = mcCheckItem(structIdx).Length
                wArray = mcCheckItem(structIdx).array
                ' Unlike StructItemToGrid, a count of 1 leaves the item's own element count in
                ' force here.
                If wArray > 1 And mMaxDataCount > 1 Then
                    wArray = mMaxDataCount
                End If

                For aryCnt = 1 To wArray
                    ' The model field is decoded with the model named by the last number of
                    ' mModeSetting's first entry for the current splicer model, whatever the
                    ' column. That entry needs mSplicerModel to be at least 1.
                    If structIdx = mModelFieldNo Then
                        wMode = Split(mModeSetting(mSplicerModel - 1, 0), ",")
                        colMode = CInt(wMode(UBound(wMode)))
                    Else
                        colMode = mColMode(aryCnt - 1)
                    End If
                    wFormat = mcCheckItem(structIdx).Model(colMode).Format
                    wField = ""
                    ' Element n (counted from 1) sits at Start + Offset*(n-1): Start 100 and
                    ' Offset 20 put element 3 at byte 140.
                    wPosition = mcCheckItem(structIdx).Start + mcCheckItem(structIdx).Offset * (aryCnt - 1)
                    If mLanguage = "JPN" Then
                        wName = mcCheckItem(structIdx).Model(colMode).NameJpn
                    Else
                        wName = mcCheckItem(structIdx).Model(colMode).Name
                    End If
                    ' For splicer models 3 and up, fiber type lists pass through
                    ' EraseFiberCountFromName, so names that differ only in fiber count decode as
                    ' one name.
                    If (mcCheckItem(structIdx).Model(colMode).Title = "Fiber Type(Fiber Count)" Or mcCheckItem(structIdx).Model(colMode).Title = "Fiber Type") And mSplicerModel >= 3 Then
                        wName = EraseFiberCountFromName(wName)
                    End If
                    If ReverseField(wType, mBuffer, wPosition, wFormat, wLength, wField, wName, mcCheckItem(structIdx).Model(colMode).Min, mcCheckItem(structIdx).Model(colMode).Syosu, mcCheckItem(structIdx).Model(colMode).Title) Then
                        MsgBox(TMainForm.mMSG.Message(0))
                        Return wFlg
                    End If
                    ' Numeric fields with a name list show names for special values: 0 gives the
                    ' first name, scaled Min the second and scaled Max the third. With
                    ' "OFF,MIN,MAX", Min 10 and Syosu 1, a decoded 1.0 shows MIN. Text that CSng
                    ' cannot read is left as decoded.
                    If Not (mcCheckItem(structIdx).Model(colMode).Name = "") And Not (mcCheckItem(structIdx).Type = "bool") And Not (mcCheckItem(structIdx).Type = "enum") Then
                        Try
                            wSng = CSng(wField)
                            If mLanguage = "JPN" Then
                                wNameList = Split(mcCheckItem(structIdx).Model(colMode).NameJpn, ",")
                            Else
                                wNameList = Split(mcCheckItem(structIdx).Model(colMode).Name, ",")
                            End If
                            If wSng = 0.0! Then
                                If wNameList(0) <> "" Then
                                    wField = wNameList(0)
                                End If
                            Else
                                If mcCheckItem(structIdx).Model(colMode).Syosu > 0 Then
                                    wMin = mcCheckItem(structIdx).Model(colMode).Min / 10 ^ mcCheckItem(structIdx).Model(colMode).Syosu
                                    wMax = mcCheckItem(structIdx).Model(colMode).Max / 10 ^ mcCheckItem(structIdx).Model(colMode).Syosu
                                Else
                                    wMin = mcCheckItem(structIdx).Model(colMode).Min
                                    wMax = mcCheckItem(structIdx).Model(colMode).Max
                                End If
                                If wSng = wMin Then
                                    If UBound(wNameList) > 0 Then
                                        If wNameList(1) <> "" Then
                                            wField = wNameList(1)
                                        End If
                                    End If
                                ElseIf wSng = wMax Then
                                    If UBound(wNameList) > 1 Then
                                        If wNameList(2) <> "" Then
                                            wField = wNameList(2)
                                        End If
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                    mcCheckItem(structIdx).Value(aryCnt - 1) = wField
                    ' Column modes change as soon as the model field is decoded. Items with a
                    ' higher index use the new modes, while lower ones were decoded with the old
                    ' modes, so the model field's position in the table matters.
                    If structIdx = mModelFieldNo Then
                        mColMode(aryCnt - 1) = SetColMode(wField)
                    End If
                    ' Without a model field, the first column is pinned to mode 0 when item 0 is
                    ' decoded.
                    If mModelFieldNo < 0 And structIdx = 0 Then
                        mColMode(aryCnt - 1) = 0
                    End If
                Next aryCnt
            Next structIdx
            mGetData = True
            wFlg = False
        Catch
            wFlg = True
            MsgBox(TMainForm.mMSG.Message(0))
        End Try
        Return wFlg
    End Function
    ''' <summary>
    ''' Builds the name list for a fiber type field with fiber counts removed. Without initial
    ''' values it returns a fixed list in the current language and ignores pName. Otherwise it
    ''' rewrites pName entry by entry.
    ''' </summary>
    Private Function EraseFiberCountFromName(ByVal pName As String) As String
        Dim wRtn As String = pName
        Dim wCol As Integer
        Dim wName() As String
        Dim wSetName As String
        Dim wFiberCount As String
        Dim wBefore As String
        Dim wCodeNameEN As String
        Dim wCodeNameJP As String

        If mcInitialValue Is Nothing Then
            wCodeNameEN = "BLANK,AUTO,SM AUTO,NZ AUTO,DS AUTO,MM AUTO,SM,NZ,DS,MM"
            wCodeNameJP = "BLANK,AUTO,SM AUTO,NZ AUTO,DS AUTO,GI AUTO,SM,NZ,DS,GI"
            If mLanguage = "JPN" Then
                wRtn = wCodeNameJP
            Else
                wRtn = wCodeNameEN
            End If
        Else

            wName = Split(wRtn, ",")
            wSetName = ""
            wBefore = ""
            For wCol = 0 To UBound(wName)
                ' InStr here looks for the entry inside the text AUTO, so AUTO itself, and an
                ' empty entry, pass unchanged, while an entry such as SM AUTO goes through
                ' EraseFiberCount.
                If wName(wCol) = "BLANK" Or InStr(1, "AUTO", wName(wCol), CompareMethod.Text) > 0 Then
                    wSetName = wSetName & wName(wCol) & ","
                Else
                    wFiberCount = EraseFiberCount(wName(wCol))
                    If wFiberCount <> "" Then
                        ' Only a repeat of the previous stripped name is skipped:
                        ' "BLANK,AUTO,SM12,SM24,MM4" becomes "BLANK,AUTO,SM,MM". Names
                        ' EraseFiberCount cannot strip are kept whole.
                        If wFiberCount <> wBefore Then
                            wSetName = wSetName & wFiberCount & ","
                            wBefore = wFiberCount
                        End If
                    Else
                        wSetName = wSetName & wName(wCol) & ","
                    End If

                End If

            Next
            wRtn = Mid(wSetName, 1, wSetName.Length - 1)
        End If
        Return wRtn
    End Function
    ''' <summary>
    ''' Returns the letter prefix of a name made of two or three letters followed by one or two
    ''' digits that are not all zero: "SM12" gives "SM", "ABC8" gives "ABC", and "SM0" or "SM00"
    ''' gives "". BLANK and names accepted by the AUTO test come back unchanged, and any other shape
    ''' gives "".
    ''' </summary>
    Private Function EraseFiberCount(ByVal pName As String) As String
        Dim wRtn As String = ""

        If pName = "BLANK" Or InStr(1, "AUTO", pName, CompareMethod.Text) > 0 Then
            wRtn = pName
            Return wRtn
        End If

        If pName.Length = 3 Then
            If Char.IsLetter(pName, 0) And Char.IsLetter(pName, 1) And Char.IsDigit(pName, 2) Then
                If Mid(pName, 3, 1) <> "0" Then
                    wRtn = Mid(pName, 1, 2)
                End If
            End If
        End If
        If pName.Length = 4 Then
            If Char.IsLetter(pName, 0) And Char.IsLetter(pName, 1) And Char.IsDigit(pName, 2) And Char.IsDigit(pName, 3) Then
                If Mid(pName, 3, 2) <> "00" Then
                    wRtn = Mid(pName, 1, 2)
                End If
            End If
            If Char.IsLetter(pName, 0) And Char.IsLetter(pName, 1) And Char.IsLetter(pName, 2) And Char.IsDigit(pName, 3) Then
                If Mid(pName, 4, 1) <> "0" Then
                    wRtn = Mid(pName, 1, 3)
                End If
            End If
        End If
        If pName.Length = 5 Then
            If Char.IsLetter(pName, 0) And Char.IsLetter(pName, 1) And Char.IsLetter(pName, 2) And Char.IsDigit(pName, 3) And Char.IsDigit(pName, 4) Then
                If Mid(pName, 4, 2) <> "00" Then
                    wRtn = Mid(pName, 1, 3)
                End If
            End If
        End If
        Return wRtn
    End Function
    ''' <summary>
    ''' Reads the edited grid back into mcCheckItem. It first takes column modes from the model row,
    ''' rebuilds mStructIndex with them, then copies each value cell into its item. Row 0 is not
    ''' read. It returns False on success, or shows message 1 and returns True.
    ''' </summary>
    Public Overridable Function GridToStructTable(ByVal pStructGrid As C1FlexGrid) As Boolean
        Dim cnt2 As Integer, grdRow As Integer
        Dim iStructItem As Integer
        Dim wFlg As Boolean = True

        Try
            For grdRow = 1 To pStructGrid.Rows.Count - 1  'Edit only one row
                Dim code As String = ""
                For cnt2 = 3 To pStructGrid.Cols.Count - 1
                    ' Here mModelFieldNo is compared with the grid row number. A non-empty cell in
                    ' that row sets its column's mode through SetColMode, and an empty one keeps
                    ' the old mode.
                    If grdRow = mModelFieldNo Then
                        If pStructGrid(grdRow, cnt2) <> "" Then
                            mColMode(cnt2 - 3) = SetColMode(pStructGrid(grdRow, cnt2))

                        End If
                    Else
                        If mModelFieldNo < 0 And grdRow = 1 Then
                            mColMode(0) = 0
                        End If
                    End If

                Next
            Next
            ' The index must follow the new column modes, or cells would be copied into the items
            ' of the old layout.
            Call InitializeStructItem()
            For grdRow = 1 To pStructGrid.Rows.Count - 1 'Edit only one row
                For cnt2 = 3 To pStructGrid.Cols.Count - 1
                    iStructItem = mStructIndex(cnt2 - 3, grdRow)
                    ' Index 0 is skipped, which also skips cells no item claims. Columns past an
                    ' item's element count are ignored.
                    If iStructItem > 0 Then
                        If Not (mcCheckItem(iStructItem).Type = "") And mcCheckItem(iStructItem).array > (cnt2 - 3) Then
                            mcCheckItem(iStructItem).Value(cnt2 - 3) = CStr(pStructGrid(grdRow, cnt2))

                        End If
                    End If
                Next
            Next
            wFlg = False
        Catch
            wFlg = True
            MsgBox(TMainForm.mMSG.Message(1))
        End Try
        Return wFlg
    End Function

    ''' <summary>
    ''' Returns the model index for a column whose model field reads pCheckField. The setting rows
    ''' of the current splicer model are scanned in order, and within a row the first keyword found
    ''' inside the text, or a ??? entry, returns that row's last number. Row "AB,CD,3" with "XCD"
    ''' gives 3. No match, or model 0, gives mDefaultMode.
    ''' </summary>
    Public Function SetColMode(ByVal pCheckField As String) As Int32
        Dim rowcnt As Int32
        Dim ColMode() As String
        Dim FieldIndex As Int32
        Dim fldcnt As Int32
        SetColMode = mDefaultMode
        If mSplicerModel = 0 Then Exit Function

        For rowcnt = 0 To UBound(mModeSetting, 2)
            ColMode = Split(mModeSetting(mSplicerModel - 1, rowcnt), ",")
            FieldIndex = ColMode(UBound(ColMode))
            For fldcnt = 0 To UBound(ColMode) - 1
                If InStr(pCheckField, ColMode(fldcnt)) > 0 Then
                    SetColMode = FieldIndex
                    Exit Function
                ElseIf ColMode(fldcnt) = "???" Then
                    SetColMode = FieldIndex
                    Exit Function
                End If
            Next
        Next

    End Function
    ''' <summary>
    ''' Encodes display text pField into pMbuf at pPosition, undoing ReverseField type by type, and
    ''' sets pLength for the fixed-size types. Names shown for special values are turned back into
    ''' numbers first. It returns False on success and True when any conversion throws.
    ''' </summary>
    Public Function ConvertField(ByVal pType As String, _
                                 ByVal pMbuf() As Byte, _
                                 ByVal pPosition As Int32, _
                                 ByRef pLength As Int32, _
                                 ByVal pField As String, _
                                 ByVal pMin As Int32, _
                                 ByVal pMax As Int32, _
                                 ByVal pSyosu As Int32, _
                                 ByVal pName As String, _
                                 ByVal pTitle As String) As Boolean
        Dim pValue As String = ""
        Dim wFiled As String = ""
        Dim wDbl As Double
        Dim wShort As Int32
        Dim wCnt As Int32
        Dim posCnt As Int32
        Dim wByte As Byte
        Dim wLength As Int32
        Dim wSng As Single
        Dim wLong As Long
        Dim wName() As String
        Dim convName As String
        Dim wBit As String = ""
        Try
            ' A non-enum field whose text equals the whole name list (a one-name list) is stored
            ' as 0, matching ByteToStructTable showing the first name for 0.
            If Not (pType = "bool" Or pType = "enum") Then
                If Not (pName = "") Then
                    If pName = pField Then
                        pField = "0"
                    End If
                End If
            End If
            ' Reverses ByteToStructTable's name display: name 0 becomes 0, name 1 becomes
            ' Min/10^Syosu and name 2 becomes Max/10^Syosu. With "OFF,MIN,MAX", Min 10 and Syosu
            ' 1, MIN becomes "1". The loop runs through every name, so a later equal name wins.
            If pType = "int" Or pType = "float" Or pType = "long" Then
                If Not (pField = "") Then
                    If Not (pName = "") Then
                        wName = Split(pName, ",")
                        '#High
                        For wCnt = 0 To UBound(wName)
                            If wName(wCnt) = pField Then
                                If wCnt = 0 Then
                                    pField = "0"
                                End If
                                If wCnt = 1 Then
                                    pField = (pMin / 10 ^ pSyosu).ToString
                                End If
                                If wCnt = 2 Then
                                    pField = (pMax / 10 ^ pSyosu).ToString
                                End If
                            End If
                        Next
                    End If

                    '#Low
                End If
            End If

            ' Empty text writes 0 and leaves pLength as the caller passed it. Any other text sets
            ' the two-byte length.
            If pType = "int" Or pType = "short" Or pType = "enum" Then
                If pField = "" Then
                    wShort = 0
                Else
                    pLength = 2
                    If pName <> "" Then
                        ' Unknown[n] text from ReverseField writes n back unchanged: "Unknown[12]"
                        ' has length 11, so Mid from 9 for 2 characters gives "12". Unreadable
                        ' digits write 0.
                        If InStr(pField, "Unknown[", CompareMethod.Binary) > 0 Then
                            convName = Mid(pField, 9, pField.Length - 9)
                            Try
                                wShort = CInt(convName)
                            Catch ex As Exception
                                wShort = 0
                            End Try
                        Else
                            wShort = -1
                            ' For type fields, a loaded code table is tried first by full name.
                            ' Otherwise the name's list position is used, shifted so that position
                            ' 1 maps to Min, which undoes ReverseField's code - Min + 1.
                            If pTitle = "Fiber Type(Fiber Count)" Or pTitle = "Fiber Type" Or pTitle = "Sleeve Type" Then
                                If Not (mTypeName Is Nothing) Then
                                    For wCnt = 0 To UBound(mTypeName)
                                        If pField = mTypeName(wCnt) Then
                                            wShort = mTypeCode(wCnt)
                                            Exit For
                                        End If
                                    Next
                                End If

                                If wShort < 0 Then
                                    wName = Split(pName, ",")
                                    For wCnt = 0 To UBound(wName)
                                        If wName(wCnt) = pField Then
                                            wShort = wCnt
                                            ' Splicer models 3 and 4 list every fiber count
                                            ' separately, so positions above 5 fold into groups of
                                            ' 12 or 4. For example, model 3 position 30 gives 6 +
                                            ' Int(24/12) = 8.
                                            If mSplicerModel = 3 And wShort > 5 Then
                                                'VALBEVIK60R /12
                                                wShort = 6 + Int((wShort - 6) / 12)
                                            End If
                                            If mSplicerModel = 4 And wShort > 5 Then
                                                'VALBEVIK18R /4
                                                wShort = 6 + Int((wShort - 6) / 4)
                                            End If

                                            ' Position 3 with Min 10 writes code 12, and position
                                            ' 0 stays 0. The loop continues after a match, so a
                                            ' later equal name overrides.
                                            If wShort <> 0 And pMin <> 0 Then
                                                wShort = pMin + (wShort - 1)
                                            End If

                                        End If
                                    Next
                                End If
                            End If

                            ' Other named fields, and type fields not found above, use the name's
                            ' position. If the text is not a name at all, it is read as a number
                            ' scaled by 10^Syosu.
                            If wShort = -1 Then
                                wShort = -1
                                wName = Split(pName, ",")
                                For wCnt = 0 To UBound(wName)
                                    If wName(wCnt) = pField Then
                                        wShort = wCnt
                                    End If
                                Next
                                If wShort < 0 Then
                                    wShort = CInt(CDbl(pField) * 10 ^ pSyosu)
                                End If
                                ' Reverses ReverseField's shift: with Min -3, position 0 writes
                                ' -3.
                                If pMin < 0 And pType = "enum" Then
                                    wShort = wShort + pMin
                                End If
                            End If
                        End If
                    Else
                        ' Scaled as ReverseField shows it: 1.25 with Syosu 2 writes 125.
                        wShort = CInt(CDbl(pField) * 10 ^ pSyosu)
                    End If

                End If
                ' Every int, short and enum path ends here, writing two bytes through ConverShort.
                ConverShort(wShort, pMbuf, pPosition)

            End If
            If pType = "float" Then
                If pField = "" Then pField = "0"
                pLength = 4
                wSng = CSng(pField)
                ConverSingle(wSng, pMbuf, pPosition)
            End If
            If pType = "ulong" Or pType = "long" Then
                If pField = "" Then pField = "0"
                pLength = 4
                wLong = CLng(pField)
                ConverLong(wLong, pMbuf, pPosition)
            End If
            If pType = "double" Then
                If pField = "" Then pField = "0"
                pLength = 8
                wDbl = CDbl(pField)
                ConverDouble(wDbl, pMbuf, pPosition)
            End If
            If pType = "byte" Then
                If Trim(pField) = "" Then
                    wByte = 0
                Else
                    wByte = CByte(pField)
                End If
                pMbuf(pPosition) = wByte
            End If
            ' An empty ubyte field is zero-filled over pLength bytes. Text is written by
            ' ConvertString within the same length.
            If pType = "ubyte" Then
                If pField = "" Then
                    Array.Clear(pMbuf, pPosition, pLength)
                Else
                    ConvertString(pField, pMbuf, pPosition, pLength, pTitle)
                End If
            End If
            ' Only the first name writes 0; any other non-empty text writes 1.
            If pType = "bool" Then
                If pField = "" Then
                    pMbuf(pPosition) = 0
                Else
                    pLength = 1
                    wName = Split(pName, ",")
                    If pField = wName(0) Then
                        pMbuf(pPosition) = 0
                    Else
                        pMbuf(pPosition) = 1
                    End If
                End If
            End If
            ' The all-zero text clears the six bytes. Empty, 0 and OFF write a fixed fallback
            ' timestamp, and a ten-character date gets midnight added before ConvertDate writes
            ' it.
            If pType = "datetime" Or pType = "date" Then
                pLength = 6
                If pField = "2000/00/00 00:00:00" Then
                    Array.Clear(pMbuf, pPosition, pLength)
                Else
                    If pField = "" Or pField = "0" Or pField = "OFF" Then
                        wFiled = "2007/01/01 00:00:00"
                    ElseIf pField.Length = 10 Then
                        wFiled = pField & " 00:00:00"
                    Else
                        wFiled = pField
                    End If
                    ConvertDate(wFiled, pMbuf, pPosition)
                End If
            End If

            ' The bits are left-padded with zeros to sixteen characters, and each group of eight
            ' becomes one byte. With pLength 2, "101" writes bytes 0 and 5.
            If pType = "bit" Then
                pLength = Trim(pLength)
                wLength = pLength

                wBit = pField
                For posCnt = pField.Length To 15
                    wBit = "0" & wBit
                Next
                For posCnt = 0 To wLength - 1
                    wCnt = Convert.ToInt32(Mid(wBit, posCnt * 8 + 1, 8), 2)
                    pMbuf(pPosition + posCnt) = wCnt
                Next
            End If
            ConvertField = False
        Catch
            pField = ""
            ConvertField = True
        End Try
    End Function
    ''' <summary>
    ''' Encodes the items' Value strings back into mBuffer in place, element by element under the
    ''' current column modes. Bytes of fields it skips keep what the buffer held. On the first field
    ''' that fails it shows message 2 and returns True.
    ''' </summary>
    Public Overridable Function StructTableToByte() As Boolean
        Dim structIdx As Integer
        Dim colMode As Int32
        Dim wWrite As Boolean
        Dim wLength As Integer, wOffset As Integer, aryCnt As Integer, wPosition As Integer
        Dim wName As String, wField As String, wType As String
        Dim wSeqArray() As Integer = New Integer(0) {}
        Dim wSeqIndex As Integer = -1
        Dim stCnt As Integer
        Dim wFlg As Boolean = True
        Try
            For structIdx = 0 To UBound(mcCheckItem)
                wType = mcCheckItem(structIdx).Type
                If wType = "" Then Continue For 'skip
                wLength = mcCheckItem(structIdx).Length
                wOffset = mcCheckItem(structIdx).Offset

                For aryCnt = 0 To UBound(mcCheckItem(structIdx).Value)
                    ' Here the column mode is looked up by element position counted from 0, with
                    ' element n at Start + Offset*n.
                    colMode = mColMode(aryCnt)
                    ' Only models whose NotEdit is empty, 2, 8 or 10 are encoded. Label (7),
                    ' hidden (99) and other codes leave their bytes untouched.
                    If mcCheckItem(structIdx).Model(colMode).NotEdit = "" Or mcCheckItem(structIdx).Model(colMode).NotEdit = "2" Or mcCheckItem(structIdx).Model(colMode).NotEdit = "8" Or mcCheckItem(structIdx).Model(colMode).NotEdit = "10" Then
                        wField = ""
                        wPosition = mcCheckItem(structIdx).Start + mcCheckItem(structIdx).Offset * aryCnt
                        wWrite = False
                        ' For the Ecf and Auto Arc Power titles, item 7's value in the same column
                        ' decides. When it reads Clad or Manual, in English or Japanese, the field
                        ' is not re-encoded and keeps the bytes loaded from the buffer.
                        If mcCheckItem(structIdx).Model(colMode).Title = "Ecf" Or mcCheckItem(structIdx).Model(colMode).Title = "Auto Arc Power" Then
                            If mcCheckItem(7).Value(aryCnt) = "Clad" Or mcCheckItem(7).Value(aryCnt) = "外径" Then
                                wWrite = True
                            End If
                        End If
                        If mcCheckItem(structIdx).Model(colMode).Title = "Ecf" Or mcCheckItem(structIdx).Model(colMode).Title = "Auto Arc Power" Then
                            If mcCheckItem(7).Value(aryCnt) = "Manual" Or mcCheckItem(7).Value(aryCnt) = "手動" Then
                                wWrite = True
                            End If
                        End If
                        ' wSeqArray lists columns where a fiber type field held Unknown[n] earlier
                        ' in this pass. Every item processed after it in such a column is left as
                        ' loaded.
                        If wSeqIndex >= 0 Then
                            For stCnt = 0 To UBound(wSeqArray)
                                If aryCnt = wSeqArray(stCnt) Then
                                    wWrite = True
                                End If
                            Next
                        End If
                        If wWrite = False Then
                            If mLanguage = "JPN" Then
                                wName = mcCheckItem(structIdx).Model(colMode).NameJpn
                            Else
                                wName = mcCheckItem(structIdx).Model(colMode).Name
                            End If
                            If ConvertField(wType, mBuffer, wPosition, wLength, mcCheckItem(structIdx).Value(aryCnt), mcCheckItem(structIdx).Model(colMode).Min, mcCheckItem(structIdx).Model(colMode).Max, mcCheckItem(structIdx).Model(colMode).Syosu, wName, mcCheckItem(structIdx).Model(colMode).Title) Then
                                MsgBox(TMainForm.mMSG.Message(2))
                                Return wFlg
                            End If
                        End If

                        ' Recorded after the fiber field itself was encoded, so the Unknown code
                        ' is still written and only later items in the column are skipped.
                        If InStr(mcCheckItem(structIdx).Value(aryCnt), "Unknown[", CompareMethod.Binary) > 0 And (mcCheckItem(structIdx).Model(colMode).Title = "Fiber Type" Or mcCheckItem(structIdx).Model(colMode).Title = "Fiber Type(Fiber Count)") Then
                            wSeqIndex = wSeqIndex + 1
                            ReDim Preserve wSeqArray(wSeqIndex)
                            wSeqArray(wSeqIndex) = aryCnt
                        End If
                    End If
                Next aryCnt
            Next structIdx
            wFlg = False
        Catch
            wFlg = True
            MsgBox(TMainForm.mMSG.Message(2))
        End Try
        Return wFlg
    End Function
    ''' <summary>
    ''' Checks text typed into value cell (pRow, pCol) and stores it in the item when it passes. It
    ''' returns True when the text is rejected. An exact match with a name in the model's list is
    ''' accepted without further checks. Otherwise length and content rules depend on the type, and
    ''' numbers are range-checked against the scaled Min and Max.
    ''' </summary>
    Public Overridable Function StructItemCheck(ByRef pCheckItem() As strctCheckItem, _
                                                 ByRef pStructGrid As C1.Win.C1FlexGrid.C1FlexGrid, _
                                                 ByVal pText As String, _
                                                 ByVal pRow As Integer, _
                                                 ByVal pCol As Integer, _
                                                 ByVal pStructIndex(,) As Integer, _
                                                 ByRef pName As String) As Boolean
        Dim pDate As DateTime
        Dim cnt1 As Integer, structIdx As Integer
        Dim iRow As Integer, iText As Integer
        Dim pInt As Integer
        Dim pDbl As Double
        Dim wDouble As Integer
        Dim wMin As Double, wMax As Double
        Dim colmode As Integer
        Dim ColItem() As String
        StructItemCheck = False
        colmode = mColMode(pCol - 3)
        pName = ""
        structIdx = pStructIndex(pCol - 3, pRow)
        ' The error flag is raised before any check, so only the success path at the end lowers
        ' it.
        pCheckItem(structIdx).CellError(pCol - 3) = True
        If pCheckItem(structIdx).Type = "" Then Exit Function
        ' pCol - 2 is the element number counted from 1, so column 3 is element 1. Columns past
        ' the element count skip all checks and return False.
        If pCheckItem(structIdx).array >= pCol - 2 Then
            If Not (pStructGrid.Editor Is Nothing) Then
                pStructGrid.Editor.BackColor = Color.LightPink
            End If
            StructItemCheck = True
            If Not (pCheckItem(structIdx).Model(colmode).Name = "") Then
                If mLanguage = "JPN" Then
                    ColItem = Split(pCheckItem(structIdx).Model(colmode).NameJpn, ",")
                Else
                    ColItem = Split(pCheckItem(structIdx).Model(colmode).Name, ",")
                End If
                For cnt1 = 0 To UBound(ColItem)
                    If ColItem(cnt1) = pText Then
                        StructItemCheck = False : Exit For
                    End If
                Next
            End If
            If StructItemCheck Then
                ' ubyte text may use at most Length - 1 characters after trimming (7 for an 8-byte
                ' field), bit text at most eight digits per byte, byte text three characters, and
                ' other types Length characters.
                If pCheckItem(structIdx).Type = "ubyte" Then
                    pText = Trim(pText)
                    If pText.Length > pCheckItem(structIdx).Length - 1 Then
                        GoTo moji_err
                    End If
                ElseIf pCheckItem(structIdx).Type = "bit" Then
                    If pText.Length > pCheckItem(structIdx).Length * 8 Then
                        GoTo moji_err
                    End If
                ElseIf pCheckItem(structIdx).Type = "byte" Then
                    If pText.Length > 3 Then
                        GoTo moji_err
                    End If
                Else
                    If pText.Length > pCheckItem(structIdx).Length Then
                        GoTo moji_err
                    End If
                End If
                'moji check
                If pCheckItem(structIdx).Type = "ubyte" Then
                    'Null
                ElseIf pCheckItem(structIdx).Type = "byte" Then

                    Try
                        pInt = CInt(Trim(pText))
                        If pInt > 255 Or pInt < 0 Then
                            GoTo suji_err
                        End If
                    Catch
                        GoTo suji_err
                    End Try
                ElseIf pCheckItem(structIdx).Type = "bit" Then
                    Try
                        wDouble = Convert.ToInt32(Trim(pText), 2)
                    Catch
                        GoTo suji_err
                    End Try
                ElseIf pCheckItem(structIdx).Type = "datetime" Or pCheckItem(structIdx).Type = "date" Then
                    Try
                        pDate = CDate(pText)
                    Catch
                        GoTo suji_err
                    End Try
                Else
                    Try
                        pDbl = CDbl(pText)
                    Catch
                        GoTo suji_err
                    End Try
                    ' With a decimal point, the digits after it may not exceed Syosu and those
                    ' before it may not exceed Length - Syosu. With Length 6 and Syosu 2, "12.345"
                    ' fails on its three decimals.
                    iText = InStr(pText, ".", CompareMethod.Text)
                    If iText > 0 Then
                        If pText.Length - iText > pCheckItem(structIdx).Model(colmode).Syosu Then
                            GoTo moji_err
                        End If
                        iRow = pCheckItem(structIdx).Length - pCheckItem(structIdx).Model(colmode).Syosu
                        If (iText - 1) > iRow Then
                            GoTo moji_err
                        End If
                    End If
                    ' The range is checked only when Min or Max is positive. Min 50 and Max 250
                    ' with Syosu 1 accept 5.0 to 25.0.
                    If pCheckItem(structIdx).Model(colmode).Min > 0 Or pCheckItem(structIdx).Model(colmode).Max > 0 Then
                        wMin = pCheckItem(structIdx).Model(colmode).Min / 10 ^ pCheckItem(structIdx).Model(colmode).Syosu
                        wMax = pCheckItem(structIdx).Model(colmode).Max / 10 ^ pCheckItem(structIdx).Model(colmode).Syosu
                        If wMin > pDbl Or wMax < pDbl Then
                            GoTo suji_err
                        End If
                    End If
                End If
            End If
            ' ubyte text is stored trimmed; other types are stored as typed.
            pCheckItem(structIdx).Value(pCol - 3) = pText
            pCheckItem(structIdx).CellError(pCol - 3) = False
            StructItemCheck = False

            If Not (pStructGrid.Editor Is Nothing) Then
                pStructGrid.Editor.BackColor = Color.LightSkyBlue
            End If
        End If
' Both failure labels end the function with the True set before the checks and the cell's error
' flag still raised.
suji_err:
moji_err:
    End Function
    ''' <summary>
    ''' Blanks every value of every typed item. The buffer and the grid are left alone.
    ''' </summary>
    Public Sub ClearValue()
        Dim cnt1 As Integer, cnt2 As Integer
        For cnt1 = 0 To UBound(mcCheckItem)
            ' Rows without a type hold no data: the model row keeps its name.
            If mcCheckItem(cnt1).Type = "" Then Continue For
            For cnt2 = 0 To UBound(mcCheckItem(cnt1).Value)
                mcCheckItem(cnt1).Value(cnt2) = ""
            Next
        Next
    End Sub
    ''' <summary>
    ''' Returns True for a cell that does not map to an editable value: label columns, columns past
    ''' the item's element count, type-less items and models with any NotEdit code. Before the index
    ''' exists it returns False.
    ''' </summary>
    Public Function CellEditCheck(ByVal pRow As Integer, ByVal pCol As Integer) As Boolean


        If pCol < 3 Then
            Return True
        End If
        If mStructIndex Is Nothing Then
            Return False
        End If
        Dim colMode As Integer
        Dim structIdx As Integer
        Dim aryIdx As Integer
        colMode = mColMode(pCol - 3)
        structIdx = mStructIndex(
            pCol - 3, pRow)
        aryIdx = mcCheckItem(structIdx).array
        If pCol - 2 > aryIdx Then
            Return True
        ElseIf mcCheckItem(structIdx).Type = "" Or mcCheckItem(structIdx).Type = " " Then
            Return True
        ElseIf Not (mcCheckItem(structIdx).Model(colMode).NotEdit = "") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True to reject a key in cell (pRow, pCol). Cells that CellEditCheck treats as
    ''' non-editable reject every key. Enter is always allowed, ubyte fields accept any key, and
    ''' other fields accept only digits and '-'; the decimal point and other characters return True.
    ''' </summary>
    Public Function Key_Press_Check(ByVal pRow As Integer, ByVal pCol As Integer, ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean

        Dim colMode As Integer
        Dim structIdx, iKey As Integer
        Dim aryIdx As Integer
        If pCol < 3 Then
            Return True
        End If
        colMode = mColMode(pCol - 3)

        structIdx = mStructIndex(
            pCol - 3, pRow)
        aryIdx = mcCheckItem(structIdx).array
        If mcCheckItem(structIdx).Type = "" Or mcCheckItem(structIdx).Type = "" Or Not (mcCheckItem(structIdx).Model(colMode).NotEdit = "") Then
            Return True
        End If
        If pCol < 3 Or pCol > aryIdx + 2 Or Not (mcCheckItem(structIdx).Model(colMode).NotEdit = "") Then
            Return True
        End If
        iKey = AscW(e.KeyChar)
        If iKey = 13 Then
            Return False
        End If
        If mcCheckItem(structIdx).Type = "ubyte" Then
            Return False
        End If
        If iKey >= 48 And iKey <= 57 Then
            Return False
        End If
        If e.KeyChar = "-" Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Clears the grid and sets column widths and alignment: a 25-pixel centred number column,
    ''' left-aligned titles, centred units and right-aligned value columns. The column count is left
    ''' as the grid has it.
    ''' </summary>
    Public Sub ResetGridStyle(ByRef pFrexGrid As C1FlexGrid, _
                              ByVal pTitleWidth As Integer, ByVal pUnitWidth As Integer, ByVal pItemWidth As Integer)
        Dim cnt1 As Integer
        pFrexGrid.Clear()
        pFrexGrid.Cols(0).Width = 25
        pFrexGrid.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        pFrexGrid.Cols(0).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        pFrexGrid.Cols(1).Width = pTitleWidth
        pFrexGrid.Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
        pFrexGrid.Cols(1).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        pFrexGrid.Cols(2).Width = pUnitWidth
        pFrexGrid.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        pFrexGrid.Cols(2).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        For cnt1 = 3 To pFrexGrid.Cols.Count - 1
            pFrexGrid.Cols(cnt1).Width = pItemWidth
            pFrexGrid.Cols(cnt1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
            pFrexGrid.Cols(cnt1).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Next
    End Sub
    ''' <summary>
    ''' Redraws the grid from the items unless pClear is set. A failed fill shows message 5. With
    ''' pClear the grid is only reset and the function returns False.
    ''' </summary>
    Public Function ShowData(ByRef pFrexGrid As C1FlexGrid, ByVal pUser As Boolean, ByVal pClear As Boolean) As Boolean
        mUpdateItem = False
        Call ResetGridStyle(pFrexGrid, mTitleWidth, mUnitWidth, mItemWidth)
        If Not (pClear) Then
            ShowData = StructItemToGrid(pFrexGrid, pUser)
            If ShowData Then
                MsgBox(TMainForm.mMSG.Message(5))
            End If
        End If
    End Function
    ''' <summary>
    ''' Runs StructItemCheck on the item table and index of this instance and returns its result,
    ''' True meaning rejected. When the text passes and the check returned a name, that name goes
    ''' into the cell to the right.
    ''' </summary>
    Public Function ItemCheck(ByRef pFrexGrid As C1FlexGrid, ByVal pText As String, ByVal pRow As Integer, ByVal pCol As Integer) As Boolean
        Dim wRtn As Boolean
        mUpdateItem = True
        Dim wName As String = ""

        wRtn = StructItemCheck(mcCheckItem, pFrexGrid, pText, pRow, pCol, mStructIndex, wName)
        If wRtn Then
        Else
            If wName <> "" Then
                pFrexGrid(pRow, pCol + 1) = wName
            End If
        End If
        ItemCheck = wRtn
    End Function
    Public Function KeyPressCheck(ByVal pRow As Integer, ByVal pCol As Integer, ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        KeyPressCheck = Key_Press_Check(pRow, pCol, e)
    End Function
    ''' <summary>
    ''' Here pRow is used directly as an item index, not through mStructIndex. It returns False only
    ''' for a typed item whose element count covers value column pCol.
    ''' </summary>
    Public Function CheckCellPosition(ByVal pRow As Integer, ByVal pCol As Integer) As Boolean
        If Not (mcCheckItem(pRow).Type = "") And mcCheckItem(pRow).array >= pCol - 2 And pCol > 2 Then
            CheckCellPosition = False
        Else
            CheckCellPosition = True
        End If
    End Function
    ''' <summary>
    ''' Zeroes mBufferSize bytes from the start of the buffer, so mBuffer must be at least that
    ''' long.
    ''' </summary>
    Public Sub ClearBuffer()
        Array.Clear(mBuffer, 0, mBufferSize)
    End Sub
    ''' <summary>
    ''' Checks the top-left cell of the range about to be selected.
    ''' </summary>
    Public Function Before_RowColChange(ByVal e As RangeEventArgs) As Boolean
        Before_RowColChange = FocusCheck(e.NewRange.r1, e.NewRange.c1)
    End Function
    Public Function Before_Edit(ByVal e As RowColEventArgs) As Boolean
        Before_Edit = FocusCheck(e.Row, e.Col)
    End Function
    ''' <summary>
    ''' Returns True for cells outside an item's value columns and False for value cells, resolving
    ''' the row through column 0 of mStructIndex. A type-less row's value columns return False, and
    ''' so does any cell before the index exists.
    ''' </summary>
    Public Function FocusCheck(ByVal pRow As Int32, ByVal pCol As Int32) As Boolean
        Dim structIdx As Integer
        If mStructIndex Is Nothing Then Exit Function
        structIdx = mStructIndex(0, pRow)
        If mcCheckItem(structIdx).Type = "" Then
            If pCol >= 3 Then
                FocusCheck = False
            Else
                FocusCheck = True
            End If

        Else
            If pCol < 3 Then
                FocusCheck = True
            ElseIf pCol - 2 > mcCheckItem(structIdx).array Then
                FocusCheck = True
            Else
                FocusCheck = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Gives the cell the error text "Error" while its item's CellError flag for that column is
    ''' raised. The row is resolved through column 0 of mStructIndex, and columns past the flag
    ''' array are left alone.
    ''' </summary>
    Public Sub SetCellErrorInfo(ByRef pFrexGrid As C1FlexGrid, ByVal sender As Object, ByVal e As GetErrorInfoEventArgs)
        If mStructIndex Is Nothing Then Exit Sub

        Dim structIdx As Integer = mStructIndex(0, e.Row)
        If UBound(mcCheckItem(structIdx).CellError) < e.Col - 3 Then Exit Sub
        If mcCheckItem(structIdx).CellError(e.Col - 3) Then
            e.ErrorText = "Error"
        End If
    End Sub
    ''' <summary>
    ''' After an edit, a numeric cell with a name list shows the name for a special value, as
    ''' ByteToStructTable does: 0 gives the first name, scaled Min the second, and scaled Max the
    ''' third when exactly three names exist. Enum fields and text that is not a number are left as
    ''' entered.
    ''' </summary>
    Public Sub GridAfterEdit(ByRef pFrexGrid As C1FlexGrid, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)
        Dim wMin As Single, wMax As Single, wSng As Single
        Dim structItem As Integer
        Dim colMode As Integer = mColMode(e.Col - 3)
        Dim wName() As String
        structItem = mStructIndex(e.Col - 3, e.Row)
        If Not (mcCheckItem(structItem).Model(colMode).Name = "") Then
            If mcCheckItem(structItem).Type = "enum" Then

            Else

                If mLanguage = "JPN" Then
                    wName = Split(mcCheckItem(structItem).Model(colMode).NameJpn, ",")
                Else
                    wName = Split(mcCheckItem(structItem).Model(colMode).Name, ",")
                End If
                Try
                    wSng = pFrexGrid(e.Row, e.Col)

                    If wSng = 0.0! Then
                        If wName(0) <> "" Then
                            pFrexGrid(e.Row, e.Col) = wName(0)
                        End If
                    End If
                    If mcCheckItem(structItem).Model(colMode).Syosu > 0 Then
                        wMin = mcCheckItem(structItem).Model(colMode).Min / 10 ^ mcCheckItem(structItem).Model(colMode).Syosu
                        wMax = mcCheckItem(structItem).Model(colMode).Max / 10 ^ mcCheckItem(structItem).Model(colMode).Syosu
                    Else
                        wMin = mcCheckItem(structItem).Model(colMode).Min
                        wMax = mcCheckItem(structItem).Model(colMode).Max
                    End If
                    ' This test runs after the zero test, so with Min 0 a zero shows the second
                    ' name rather than the first.
                    If wSng = wMin Then
                        If UBound(wName) >= 1 Then
                            If wName(1) <> "" Then
                                pFrexGrid(e.Row, e.Col) = wName(1)
                            End If
                        End If
                    End If
                    If wSng = wMax Then
                        If UBound(wName) = 2 Then
                            If wName(2) <> "" Then
                                pFrexGrid(e.Row, e.Col) = wName(2)
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Disables the editor and the grid, then resets every cell to the Normal style with empty
    ''' text. The grid stays disabled after this call.
    ''' </summary>
    Public Sub ClearGrid(ByRef pStructGrid As C1FlexGrid)
        Dim grdRowCnt As Integer, grdColCnt As Integer
        If Not (pStructGrid.Editor Is Nothing) Then
            If pStructGrid.Editor.Enabled Then
                pStructGrid.Editor.Enabled = False
            End If
        End If
        pStructGrid.Enabled = False
        For grdRowCnt = 0 To pStructGrid.Rows.Count - 1 'Edit only one row
            For grdColCnt = 0 To pStructGrid.Cols.Count - 1
                pStructGrid.SetCellStyle(grdRowCnt, grdColCnt, "Normal")
                pStructGrid.Item(grdRowCnt, grdColCnt) = "" ' Erase cell to blank
            Next
        Next
    End Sub
    ''' <summary>
    ''' Reads pError as sixteen flag characters, leftmost first: a '1' at position n + 1 puts the
    ''' nth error name in slot n of the result, in the current language. Other slots are "",
    ''' including those past the end of a shorter string.
    ''' </summary>
    Public Function GetFiberError(ByVal pError As String) As String()
        Dim fbName() As String = {"Loss", "Cleave Angle L", "Cleave Angle R", "Cleave Shape L", "Cleave Shape R", "Fiber Angle", "Offset", "Bubble", "Fat", "Thin", "Taper", "Gap", "Separated", "Arc Dust", "Arc Delay", "ID"}
        Dim fbNameJp() As String = {"推定ロス大きい!", "左-端面角大きい!", "右-端面角大きい!", "左-端面形状不良!", "右-端面形状不良!", "ファイバ接続角大きい!", "軸ずれ大きい!", "気泡発生!", "太り発生!", "細り発生!", "テーパ接続による細り!", "端面不揃い!", "ファイバ離れ!", "放電汚れ発生!", "放電遅れ発生!", "ID"}
        Dim wRtn(15) As String
        Dim cnt As Integer
        For cnt = 0 To 15
            If Mid(pError, cnt + 1, 1) = "1" Then
                If mLanguage = "JPN" Then
                    wRtn(cnt) = fbNameJp(cnt)
                Else
                    wRtn(cnt) = fbName(cnt)
                End If
            Else
                wRtn(cnt) = ""
            End If
        Next
        GetFiberError = wRtn
    End Function
    ''' <summary>
    ''' Reads the flags from the right: slot n tests character 16 - n, so "0000000000000011" sets
    ''' slots 0 and 1. Only slots 0 to 14 are tested, and slot 15 of the result is left as Nothing.
    ''' </summary>
    Public Function GetDiagnosticTestError(ByVal pError As String) As String()
        Dim dnName() As String = {"Led Check", "Motor Check", "Dust Check", "Motor Calibration", "Arc Calibration", "IO Port Check", "Memory Check", "ID", "", "", "", "", "", "", ""}
        Dim dnNameJp() As String = {"照明検査", "モータ動作検査", "画面汚れ検査", "モータスピード校正", "放電校正", "Ｉ／Ｏ検査", "メモリ検査", "ID", "", "", "", "", "", "", ""}
        Dim wRtn(15) As String
        Dim cnt As Integer
        For cnt = 0 To 14
            If Mid(pError, 16 - cnt, 1) = "1" Then
                If mLanguage = "JPN" Then
                    wRtn(cnt) = dnNameJp(cnt)
                Else
                    wRtn(cnt) = dnName(cnt)
                End If
            Else
                wRtn(cnt) = ""
            End If

        Next
        GetDiagnosticTestError = wRtn
    End Function
    ''' <summary>
    ''' Builds one initial-value entry per column up to pItemMax. The key is item colX's trimmed
    ''' value in that column (item 3 for MSS, item 2 otherwise), and the row is every item's value
    ''' from item 2 on, joined with '|'. With items 2 to 5 holding A, K, B and C and colX 3, the
    ''' entry is "A|K|B|C|", and GetInitialValue("K", 4) returns B. It returns True and clears
    ''' mInitialied on failure.
    ''' </summary>
    Public Function ResetInitialValue(ByVal pClass As String, ByVal pItemMax As Integer) As Boolean
        Dim cnt1 As Integer, cnt2 As Integer, cnt3 As Integer, colX As Integer
        Dim iniName As String
        Dim colY As Integer
        Try
            If pClass = "MSS" Then
                colX = 3 'Date
                colY = 2
            Else
                colX = 2 'Date
                colY = 2
            End If
            cnt2 = UBound(mcCheckItem)

            ReDim mcInitialValue(pItemMax)
            Dim key1 As String
            For cnt1 = 0 To pItemMax
                key1 = Trim(mcCheckItem(colX).Value(cnt1))
                iniName = ""
                For cnt3 = colY To cnt2
                    If cnt3 = colX Then
                        iniName = iniName & key1 & "|"
                    Else
                        ' Type-less items still add an empty field, so field positions stay
                        ' aligned with item indexes.
                        If Not (mcCheckItem(cnt3).Type = "") Then
                            iniName = iniName & mcCheckItem(cnt3).Value(cnt1) & "|"
                        Else
                            iniName = iniName & "|"
                        End If
                    End If
                Next
                mcInitialValue(cnt1).SaveValue(key1, iniName)


            Next
            mInitialied = True
            ResetInitialValue = False
        Catch
            mInitialied = False
            ResetInitialValue = True
        End Try
    End Function
    ''' <summary>
    ''' Turns a signed offset stored in the value into text for NotEdit 8 and 10 rows. An empty
    ''' value gives "". CENTER, STANDARD or their Japanese forms, or 0, give the model's name text.
    ''' For Gapset Position, -3 gives "L-3" and 2 gives "R-2"; other titles give "STD-3" or "STD+2".
    ''' A value that is not a number throws to the caller.
    ''' </summary>
    Public Function ValueToText(ByVal pRow As Integer, ByVal pCol As Integer) As String
        Dim structItem As Integer
        Dim aryCnt As Integer
        Dim wRelativity As Integer
        Dim colmode As Integer = mColMode(pCol - 3)
        structItem = mStructIndex(pCol - 3, pRow)
        aryCnt = mcCheckItem(structItem).array

        If mcCheckItem(structItem).Value(pCol - 3) = "" Then
            Return ""
        Else
            If mcCheckItem(structItem).Value(pCol - 3) = "CENTER" Or mcCheckItem(structItem).Value(pCol - 3) = "STANDARD" Or mcCheckItem(structItem).Value(pCol - 3) = "放電中心" Or mcCheckItem(structItem).Value(pCol - 3) = "標準" Then
                wRelativity = 0
            Else
                wRelativity = mcCheckItem(structItem).Value(pCol - 3)
            End If

            If wRelativity = 0 Then
                If mLanguage = "JPN" Then
                    Return mcCheckItem(structItem).Model(colmode).NameJpn
                Else
                    Return mcCheckItem(structItem).Model(colmode).Name
                End If
            Else
                If mcCheckItem(structItem).Model(colmode).Title = "Gapset Position" Then
                    If mLanguage = "JPN" Then
                        If wRelativity < 0 Then
                            Return "左-" & (wRelativity * -1).ToString
                        Else
                            Return "右-" & wRelativity.ToString
                        End If
                    Else
                        If wRelativity < 0 Then
                            Return "L-" & (wRelativity * -1).ToString
                        Else
                            Return "R-" & wRelativity.ToString
                        End If
                    End If
                End If
                If mLanguage = "JPN" Then
                    If wRelativity < 0 Then
                        Return "標準-" & (wRelativity * -1).ToString
                    Else
                        Return "標準+" & wRelativity.ToString
                    End If
                Else
                    If wRelativity < 0 Then
                        Return "STD-" & (wRelativity * -1).ToString
                    Else
                        Return "STD+" & wRelativity.ToString
                    End If
                End If
            End If
        End If

    End Function
    ''' <summary>
    ''' Writes a code table for one splicer model to the FiberType section (pCodeType 1) or the
    ''' SleeveType section, with the version, the comma-joined mTypeCode list and model 0's English
    ''' and Japanese name lists. mTypeCode must already be filled, for example by CreateCodeTable.
    ''' </summary>
    Public Sub SaveCodeTableFile(ByVal pSpliceModel As Integer, _
                                 ByVal pVersionNo As String, _
                                 ByVal pCodeType As Integer, _
                                 ByVal pCodeIndex As Integer, _
                                 ByVal pFileName As String)
        Dim aryCnt As Integer
        Dim cdVer As String
        Dim cdR As String, cdNE As String, cdNJ As String
        Dim cdSect As String
        Dim getVer As String
        If pCodeType = 1 Then
            cdSect = "FiberType"
        Else
            cdSect = "SleeveType"
        End If
        cdVer = "Type" & pSpliceModel & "Version"

        getVer = GetIniFile(cdSect, cdVer, "", pFileName)
        ' An existing version that compares as text at or above pVersionNo leaves the file
        ' unchanged. Because the comparison is on strings, "9" counts as higher than "10".
        If Not (getVer = "") And getVer >= pVersionNo Then Exit Sub
        cdNE = mcCheckItem(pCodeIndex).Model(0).Name
        cdNJ = mcCheckItem(pCodeIndex).Model(0).NameJpn
        cdR = ""
        For aryCnt = 0 To UBound(mTypeCode)
            cdR = cdR & (mTypeCode(aryCnt)).ToString & ","
        Next
        cdR = Mid(cdR, 1, cdR.Length - 1)

        cdVer = "Type" & pSpliceModel & "Version"
        Call PutIniFile(cdSect, cdVer, pVersionNo, pFileName)
        cdVer = "Type" & pSpliceModel & "R"
        Call PutIniFile(cdSect, cdVer, cdR, pFileName)
        cdVer = "Type" & pSpliceModel & "NE"
        Call PutIniFile(cdSect, cdVer, cdNE, pFileName)
        cdVer = "Type" & pSpliceModel & "NJ"
        Call PutIniFile(cdSect, cdVer, cdNJ, pFileName)

    End Sub
    ''' <summary>
    ''' Parallel arrays: a code, its full name and its name with the fiber count stripped.
    ''' ReverseField shows the stripped name for a code, while ConvertField looks text up among the
    ''' full names and falls back to list position when none matches.
    ''' </summary>
    Public mTypeCode() As Integer
    Public mTypeName() As String
    Public mTypeNameDC() As String 'Fiber type Install ID
    Public mcCheckItem() As strctCheckItem
    ''' <summary>
    ''' Reads a type code table from pIniBuf using the layouts of items pCodeIndex (codes),
    ''' pNameIndex (names) and, when pFiverCount is positive, item pFiverCount (fiber counts). It
    ''' rebuilds mTypeCode, mTypeName and mTypeNameDC, then gives every model of the code item the
    ''' joined name list and the code range.
    ''' </summary>
    Public Sub CreateCodeTable(ByVal pCodeIndex As Integer, _
                               ByVal pNameIndex As Integer, _
                               ByVal pFiverCount As Integer, _
                               ByVal pDataCount As Integer, _
                               ByVal pIniBuf() As Byte)
        Dim aryCnt, fiverCnt, wMinValue, wMaxValue As Integer
        Dim wCode As Integer, wLength As Integer
        Dim wPos As Integer
        Dim wID As String
        Dim wOffset As Integer
        Dim wData() As String = {""}

        wMinValue = 9999 : wMaxValue = -1
        For aryCnt = 0 To pDataCount - 1
            wOffset = mcCheckItem(pCodeIndex).Start + mcCheckItem(pCodeIndex).Offset * aryCnt
            wCode = ReverseToInteger(pIniBuf, wOffset)
            ' A zero code after the first entry ends the table, so the arrays hold only the
            ' entries read. An empty first name becomes BLANK.
            If aryCnt > 0 And wCode = 0 Then Exit For
            If wCode < wMinValue And wCode > 0 Then wMinValue = wCode
            If wCode > wMaxValue Then wMaxValue = wCode

            wLength = mcCheckItem(pNameIndex).Length
            wOffset = mcCheckItem(pNameIndex).Start + mcCheckItem(pNameIndex).Offset * aryCnt
            wID = Trim(ReverseToString(pIniBuf, wOffset, wLength))
            If aryCnt = 0 And wID = "" Then wID = "BLANK"
            If pFiverCount > 0 Then
                wOffset = mcCheckItem(pFiverCount).Start + mcCheckItem(pFiverCount).Offset * aryCnt
                fiverCnt = ReverseToInteger(pIniBuf, wOffset)
            Else
                fiverCnt = 0
            End If
            'Value
            ReDim Preserve wData(aryCnt)
            wData(aryCnt) = wCode.ToString("00000") & fiverCnt.ToString("00") & wID
            ReDim Preserve mTypeCode(aryCnt) : ReDim Preserve mTypeName(aryCnt)
            ReDim Preserve mTypeNameDC(aryCnt)
            Dim wDCdate As String
            mTypeCode(aryCnt) = wCode : mTypeName(aryCnt) = wID
            wDCdate = EraseFiberCount(mTypeName(aryCnt))
            If wDCdate = "" Then
                mTypeNameDC(aryCnt) = mTypeName(aryCnt)
            Else
                mTypeNameDC(aryCnt) = wDCdate
            End If
        Next aryCnt
        ' Min is the smallest positive code and Max the largest code. A smallest code of 1 is
        ' lowered to 0. Codes 0, 11 and 12 give Min 11 and Max 12.
        If wMinValue = 1 Then wMinValue = 0
        Dim wName As String = ""
        For aryCnt = 0 To UBound(mTypeName)
            wName = wName & mTypeName(aryCnt) & ","
        Next
        wName = Mid(wName, 1, wName.Length - 1)
        If wMinValue > 1 Then
            wMinValue = wMinValue
            wMaxValue = wMaxValue
        End If
        ' Every one of the sixteen models gets the same limits, and both name lists get the same
        ' text.
        wPos = UBound(mcCheckItem(pCodeIndex).Model)
        For aryCnt = 0 To wPos
            mcCheckItem(pCodeIndex).Model(aryCnt).Min = wMinValue
            mcCheckItem(pCodeIndex).Model(aryCnt).Max = wMaxValue
            mcCheckItem(pCodeIndex).Model(aryCnt).Name = wName
            mcCheckItem(pCodeIndex).Model(aryCnt).NameJpn = wName
        Next

    End Sub
    ''' <summary>
    ''' Snapshots the limits and names of each model of item pCodeIndex, so ResetCheckItem can undo
    ''' a later table load.
    ''' </summary>
    Public Sub SaveCheckItem(ByVal pCodeIndex As Integer)
        Dim mCnt As Integer
        For mCnt = 0 To UBound(mcCheckItem(pCodeIndex).Model)
            mIniMin(mCnt) = mcCheckItem(pCodeIndex).Model(mCnt).Min
            mIniMax(mCnt) = mcCheckItem(pCodeIndex).Model(mCnt).Max
            mIniName(mCnt) = mcCheckItem(pCodeIndex).Model(mCnt).Name
            mIniNameJpn(mCnt) = mcCheckItem(pCodeIndex).Model(mCnt).NameJpn
        Next
    End Sub
    ''' <summary>
    ''' Restores the snapshot taken by SaveCheckItem. It needs that call first, since the snapshot
    ''' arrays start empty.
    ''' </summary>
    Public Sub ResetCheckItem(ByVal pCodeIndex As Integer)
        Dim aryCnt As Integer
        For aryCnt = 0 To UBound(mcCheckItem(pCodeIndex).Model)
            mcCheckItem(pCodeIndex).Model(aryCnt).Min = mIniMin(aryCnt)
            mcCheckItem(pCodeIndex).Model(aryCnt).Max = mIniMax(aryCnt)
            mcCheckItem(pCodeIndex).Model(aryCnt).Name = mIniName(aryCnt)
            mcCheckItem(pCodeIndex).Model(aryCnt).NameJpn = mIniNameJpn(aryCnt)
        Next
    End Sub
    ''' <summary>
    ''' Loads a type code table for splicer model pSpliceModel from the FiberType or SleeveType
    ''' section into the code item's models and the mType arrays. When the codes or either name list
    ''' is missing from the file, the item's models are restored from the SaveCheckItem snapshot
    ''' instead.
    ''' </summary>
    Public Sub GetCodeTableFile(ByVal pSpliceModel As Integer, _
                                ByVal pCodeType As Integer, _
                                ByVal pCodeIndex As Integer, _
                                ByVal pFileName As String)
        Dim aryCnt As Integer, wCnt As Integer, mPos As Integer
        Dim cdR As String, cdNE As String, cdNJ As String
        Dim cdSect As String
        Dim codeR() As String
        Dim wDCname As String
        Dim wVal As String
        If pCodeType = 1 Then
            cdSect = "FiberType"
        Else
            cdSect = "SleeveType"
        End If
        wVal = mcCheckItem(pCodeIndex).Model(0).Min.ToString & "," & mcCheckItem(pCodeIndex).Model(0).Max.ToString
        cdNE = mcCheckItem(pCodeIndex).Model(0).Name
        cdNJ = mcCheckItem(pCodeIndex).Model(0).NameJpn
        cdR = "Type" & pSpliceModel & "R"
        wVal = GetIniFile(cdSect, cdR, "", pFileName)
        'Get MinMax Name
        cdNE = "Type" & pSpliceModel & "NE"
        cdNE = GetIniFile(cdSect, cdNE, "", pFileName)
        cdNJ = "Type" & pSpliceModel & "NJ"
        cdNJ = GetIniFile(cdSect, cdNJ, "", pFileName)
        If wVal = "" Or cdNE = "" Or cdNJ = "" Then
            Call ResetCheckItem(pCodeIndex)
            Exit Sub
        End If
        ' Codes and English names are paired by position, so the code list needs at least as many
        ' entries as there are names; "11,5,12" with three names pairs code 11 with the first
        ' name.
        codeR = Split(wVal, ",")
        mTypeName = Split(cdNE, ",")
        mPos = UBound(mTypeName)
        ReDim mTypeCode(mPos)
        ReDim mTypeNameDC(mPos)
        For aryCnt = 0 To mPos
            mTypeCode(aryCnt) = codeR(aryCnt)
            wDCname = EraseFiberCount(mTypeName(aryCnt))
            If wDCname = "" Then
                mTypeNameDC(aryCnt) = mTypeName(aryCnt)
            Else
                mTypeNameDC(aryCnt) = wDCname
            End If
        Next
        ' Sorting happens after the pairing, so only Min and Max come from the sorted list. The
        ' codes sort as numbers, so 12 comes after 5.
        System.Array.Sort(codeR, Function(a, b) CInt(a).CompareTo(CInt(b)))
        wCnt = UBound(mcCheckItem(pCodeIndex).Model)
        For aryCnt = 0 To wCnt
            mcCheckItem(pCodeIndex).Model(aryCnt).Min = CInt(codeR(0))
            mcCheckItem(pCodeIndex).Model(aryCnt).Max = CInt(codeR(mPos))
            mcCheckItem(pCodeIndex).Model(aryCnt).Name = cdNE
            mcCheckItem(pCodeIndex).Model(aryCnt).NameJpn = cdNJ
        Next aryCnt

    End Sub
    ''' <summary>
    ''' Sets up a table as TstrEccMap does: the grid widths, a buffer of pBufferSize bytes and
    ''' pColumns value columns. Then fills mcCheckItem from pTable, one item in the form
    ''' strctCheckItem.New parses (an index the table leaves out becomes a plain hidden row,
    ''' row 999), and runs InitCheckItem.
    ''' </summary>
    Protected Sub SetUpTable(ByVal pTitleWidth As Integer, ByVal pUnitWidth As Integer, ByVal pItemWidth As Integer, _
                             ByVal pBufferSize As Integer, ByVal pColumns As Integer, ByVal pTable() As String)
        Dim nMax As Integer = 0
        Dim item As strctCheckItem

        Me.mTitleWidth = pTitleWidth
        Me.mUnitWidth = pUnitWidth
        Me.mItemWidth = pItemWidth
        Me.mBufferSize = pBufferSize
        ReDim Me.mBuffer(Me.mBufferSize - 1)
        Me.mUpdownReadOnly = False
        ReDim Me.mModeSetting(0, 0)
        ReDim Me.mColMode(pColumns - 1)
        ' A negative model field number means no model field. ByteToStructTable and
        ' GridToStructTable then pin the first column to mode 0.
        Me.mModelFieldNo = -99
        Me.mDefaultMode = 0
        Me.mModeSetting(0, 0) = ""
        Me.mGetData = False

        ' The table is sized by the highest seq in pTable, and every index first gets a type-less
        ' placeholder whose model 0 uses row 999.
        For Each strItem As String In pTable
            nMax = Math.Max(nMax, CInt(Split(strItem, "#")(0)))
        Next
        ReDim mcCheckItem(nMax)
        For nIndex As Integer = 0 To nMax
            mcCheckItem(nIndex) = New strctCheckItem(nIndex & "##0#0#0#1##999#0#0#0#0#######")
        Next
        For Each strItem As String In pTable
            item = New strctCheckItem(strItem)
            ' Each definition is stored at its own seq, so a repeated seq replaces the earlier
            ' definition.
            mcCheckItem(item.seq) = item
        Next
        InitCheckItem()
    End Sub
    ''' <summary>
    ''' With no initial values, EraseFiberCountFromName falls back to its fixed name list.
    ''' </summary>
    Public Sub ClearInitialValue()
        mcInitialValue = Nothing
    End Sub
    ''' <summary>
    ''' Without a code table, ReverseField maps fiber and sleeve codes through the model's Min, and
    ''' ConvertField skips the table lookup.
    ''' </summary>
    Public Sub ClearTypeNameValue()
        mTypeCode = Nothing
        mTypeName = Nothing
        mTypeNameDC = Nothing
    End Sub
End Class
