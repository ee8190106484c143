Module Define_PDC2420
    Public IFWriteContrPassword As Boolean

    ''' <summary>
    ''' One word per Monitor entry (Monitor.总数 = 22), one per CompanyJZ entry (CompanyJZ.总数 = 6).
    ''' </summary>
    Public RealTimeData(Monitor.总数 - 1) As UShort
    Public JZSJData(CompanyJZ.总数 - 1) As UShort
    Public ReadValueFlag As Boolean = False
    Public JZFFFFEnable As Boolean = False
    Public WorkNum As Byte    'for Send……
    Public ReadModdataCount As Integer 'If one param not download,don't communic
    Public JZDataBuf() As Long
    Public BigConfig_All As BigConfig   '配置
    Public BigConfig_ModelInfo As BigConfig ' 型号
End Module
