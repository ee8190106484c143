''' <summary>
''' Keeps message text in three languages, indexed by info_Text, and passes an index with all three
''' tables to Common.GetLanString.
''' </summary>
Public Module Mod_Define
    Public Enum info_Text
        打开文件时出错
        提示
        总数
    End Enum

    ''' <summary>
    ''' Entries follow info_Text order; 总数 is 2, each table's length, so a new message needs an
    ''' entry in all three.
    ''' </summary>
    Public info_Text_C() As String = {"打开文件时出错!", "提示"}
    Public info_Text_TW() As String = {"打開文件時出錯!", "提示"}
    Public info_Text_E() As String = {"Error opening file!", "Info"}

    Public Function Info(ByVal Index As info_Text) As String
        Return Common.GetLanString(Index, info_Text_C, info_Text_TW, info_Text_E)
    End Function
End Module
