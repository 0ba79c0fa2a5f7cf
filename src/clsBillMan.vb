Option Strict Off
Option Explicit On

''' <summary>
''' Plain data holder: all members are public fields with no methods, so callers read and write
''' values directly and nothing here checks or links them.
''' </summary>
Public Class clsBillMan
    Public m_fltRoomPrice As Double             '房间价格
    Public m_fltRoomService As Double           '服务费用
    ''' <summary>
    ''' Like every Date field here, holds Date's minimum value until assigned.
    ''' </summary>
    Public m_datIntoDate As Date              '入住日期
    Public m_datCancelDate As Date              '离店日期
    Public m_intSitedDays As Integer            '入住天数
    Public m_blnSitedLong As Boolean            '入住时长标识
    Public m_blnSitedFree As Boolean            '免费入住标识
    Public m_blnSitedTime As Boolean            '计时收费
    Public m_blnSitedFaze As Boolean            '分时段收费
    Public m_blnSitedAddBed As Boolean          '加床标识
    Public m_strRemarks As String               '备注
    ''' <summary>
    ''' Kept as a String, unlike the Double price fields, so any arithmetic on it needs a conversion
    ''' by the caller.
    ''' </summary>
    Public m_strRoomBorrow As String            '佣金

    Public m_strManName As String
    Public m_strManSex As String
    Public m_intManCount As Integer
    Public m_strManNation As String
    Public m_strManNationality As String
    Public m_strManIDType As String
    Public m_strManIDNo As String
    Public m_datManBorth As Date              '生日
    Public m_strManArea As String
    Public m_strManAddress As String
    Public m_strManCompany As String
    Public m_strManReason As String
    Public m_strManFrom As String
    Public m_strManTo As String
    Public m_strManTelNo As String

    ''' <summary>
    ''' The A and B groups each repeat eight of the unsuffixed person fields, leaving out count,
    ''' area, company, reason, from, to and nationality.
    ''' </summary>
    Public m_strManNameA As String
    Public m_strManSexA As String
    Public m_datManBorthA As Date              '生日
    Public m_strManIDTypeA As String
    Public m_strManIDNoA As String
    Public m_strManAddressA As String
    Public m_strManTelNoA As String
    Public m_strManNationA As String

    Public m_strManNameB As String
    Public m_strManSexB As String
    Public m_datManBorthB As Date              '生日
    Public m_strManIDTypeB As String
    Public m_strManIDNoB As String
    Public m_strManAddressB As String
    Public m_strManTelNoB As String
    Public m_strManNationB As String

    ''' <summary>
    ''' No behaviour is attached here; its meaning rests with the code that sets and reads it.
    ''' </summary>
    Public m_blnAddNextFlag As Boolean
End Class
