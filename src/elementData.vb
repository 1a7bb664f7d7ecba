''' <summary>
''' メモ欄の右クリックメニュー(memoRightClick)の項目位置。区切り線も数に入る。
''' </summary>
Public Enum elementData
    CUT = 0
    COPY = 1
    PASTE = 2
    ''' <summary>
    ''' The values skip 3 and 5, which are the separator positions in the menu.
    ''' </summary>
    SELECT_ALL = 4
    SAVE = 6
    CANCEL = 7
End Enum
