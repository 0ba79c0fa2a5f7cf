Imports Newtonsoft.Json

Public Structure CityForecast
    ''' <summary>
    ''' 城市ID
    ''' </summary>
    ''' <remarks></remarks>
    Dim cityId As Integer
    ''' <summary>
    ''' 国家
    ''' </summary>
    ''' <remarks></remarks>
    Dim counname As String
    ''' <summary>
    ''' 城市中文名
    ''' </summary>
    ''' <remarks></remarks>
    Dim name As String
    ''' <summary>
    ''' 省
    ''' </summary>
    ''' <remarks></remarks>
    Dim pname As String
    ''' <summary>
    ''' 时区
    ''' </summary>
    ''' <remarks></remarks>
    Dim timezone As String
End Structure

Public Structure dayCloudItem
    Dim conditionIdDay As String ''/*天气标识：00：晴*/
    Dim conditionDay As String   ''/*天气*/
    Dim conditionIdNight As String '/*天气标识：00：晴*/
    Dim conditionNight As String   '/*天气*/
    Dim predictDate As String      ''/*预测时间*/
    Dim tempDay As String          ''/*气温*/
    Dim tempNight As String        ''/*气温*/
    Dim updatetime As String       ''/*更新时间*/
    Dim windDirDay As String
    Dim windDirNight As String
    Dim windLevelDay As String
    Dim windLevelNight As String
End Structure

Public Structure CityCloudItem
    Dim city As CityForecast
    Dim forecast As List(Of dayCloudItem)
End Structure
