' clsParamList, the program's parameter object: the workstation items that LoadParamInfor reads
' from the settings file (the process's config file, through the files' Config class) and the
' hotel-wide items that frmConfig keeps in TR_Config through the data host; and the print setup
' dialog that the list windows hand their ListView to.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Linq

Public Class ParamListTests

    Private Shared Function NewNo(ByVal strHead As String) As String
        Return strHead & Now.ToString("HHmmssfff")
    End Function

    <Fact>
    Public Sub LoadParamInforReadsTheValuesWrittenToTheSettingsFile()
        ' The settings file is the one Config reads and SaveOneConfigItemToFile writes: the
        ' process's config (in the tests HotelRoomT6.Tests.dll.config). It is put back afterwards.
        Dim strFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim bytOld() As Byte = File.ReadAllBytes(strFile)
        Dim strChainNo As String = NewNo("W5")
        Try
            Dim objWriter As New clsParamList
            Assert.True(objWriter.SaveOneConfigItemToFile("strLocalChainNo", strChainNo))
            Assert.True(objWriter.SaveOneConfigItemToFile("strLocalChainName", "测试分店 " & strChainNo))
            Assert.True(objWriter.SaveOneConfigItemToFile("blnLoadCanSelChain", "1"))
            Assert.True(objWriter.SaveOneConfigItemToFile("strUserDefUserName", "w5user"))
            Assert.True(objWriter.SaveOneConfigItemToFile("lngManIDPortNo", "1002"))
            Assert.True(objWriter.SaveOneConfigItemToFile("blnReportCheckFlag3", "1"))
            ' A number item that is not a number keeps its default (remote mode).
            Assert.True(objWriter.SaveOneConfigItemToFile("intDataSourceType", "x"))

            Dim objParam As New clsParamList
            objParam.LoadParamInfor()
            Assert.Equal(strChainNo, objParam.m_strLocalChainNo)
            Assert.Equal("测试分店 " & strChainNo, objParam.m_strLocalChainName)
            ' The chain the program works in starts as the workstation's own.
            Assert.Equal(strChainNo, objParam.m_strCurrentChainNo)
            Assert.True(objParam.m_blnLoadCanSelChain)
            Assert.Equal("w5user", objParam.m_strUserDefUserName)
            Assert.Equal(1002L, objParam.m_lngManIDPortNo)
            Assert.True(objParam.m_blnReportCheckFlag(3))
            Assert.False(objParam.m_blnReportCheckFlag(2))
            Assert.Equal(1, objParam.m_intDataSourceType)
        Finally
            File.WriteAllBytes(strFile, bytOld)
        End Try
    End Sub

    <Fact>
    Public Sub TRConfigItemsSavedAsFrmConfigSavesThemAreReadBackByGetTRConfigFromDB()
        ProgramSession.Start()
        ' A chain of its own, so the hotel's parameters that other tests run on stay as they are.
        Dim strChainNo As String = NewNo("C")
        Dim objSaver As New clsParamList
        objSaver.m_strCurrentChainNo = strChainNo
        ' As frmConfig.SaveSysConfig writes them: numbers as text, flags as "1"/"0", times as
        ' "yyyy-MM-dd HH:mm". An item saved a second time is changed, not added again.
        Assert.True(objSaver.SaveTRConfigItemToDB("钟点房起租时间小时", "3"))
        Assert.True(objSaver.SaveTRConfigItemToDB("钟点房起租时间小时", "7"))
        Assert.True(objSaver.SaveTRConfigItemToDB("钟点房启用自动计费", "1"))
        Assert.True(objSaver.SaveTRConfigItemToDB("入住时默认退房时间", Format(CDate("2010-01-01 13:30"), "yyyy-MM-dd HH:mm")))
        Assert.True(objSaver.SaveTRConfigItemToDB("分店电话", "0571-'88'"))

        Dim objParam As New clsParamList
        Assert.True(objParam.GetTRConfigFromDB(strChainNo))
        Assert.Equal(7, objParam.m_intTimeRoomHours)
        Assert.True(objParam.m_blnTimeRoomAutoFlag)
        Assert.Equal(CDate("2010-01-01 13:30"), objParam.m_datCheckOutDefaultTime)
        Assert.Equal("0571-'88'", objParam.m_strCurrentChainTelNo)
        ' Items the chain has not saved get their defaults.
        Assert.Equal(30, objParam.m_intTimeRoomMinuteAsHour)
        Assert.False(objParam.m_blnTimeRoomShowMsg)

        Dim lds As DataSet = GetDateSet("SELECT Item_Value FROM TR_Config WHERE Chain_No='" & strChainNo & "' AND Item_Name='钟点房起租时间小时'", False, False)
        Assert.Equal(1, lds.Tables(0).Rows.Count)
        Dim strValue As String = ""
        objSaver.m_strCurrentChainNo = strChainNo
        Assert.True(objSaver.GetTRConfigItemFromDB("钟点房启用自动计费", strValue))
        Assert.Equal("1", strValue)
    End Sub

    ''' <summary>
    ''' Presses the print dialog's preview button and returns the document that it hands to the
    ''' preview, with the number of pages the document lays out.
    ''' </summary>
    Private Shared Function PreviewDocument(ByVal dlg As frmListViewPrintSet, ByRef intPages As Integer) As PrintDocument
        Dim objDoc As PrintDocument = Nothing
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frmPreview As PrintPreviewDialog = Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault()
                                 If frmPreview Is Nothing Then Exit Sub
                                 tmr.Stop()
                                 objDoc = frmPreview.Document
                                 frmPreview.Close()
                             End Sub
        tmr.Start()
        dlg.ButtonX2.PerformClick()
        tmr.Dispose()
        Assert.NotNull(objDoc)
        Dim objController As New PreviewPrintController
        objDoc.PrintController = objController
        objDoc.Print()
        intPages = objController.GetPreviewPageInfo().Length
        Return objDoc
    End Function

    <Fact>
    Public Sub PrintSetupHandsTheListWithItsTitleAndChosenOrientationToThePrintDocument()
        ' A list window as the callers have it: a form "frm..." with its ListView, 60 rows.
        Dim frmList As New Form With {.Name = "frmW5PrintList"}
        Dim lvw As New ListView With {.Name = "ListView1", .View = View.Details}
        lvw.Columns.Add("楼栋名称", 120)
        lvw.Columns.Add("备注说明", 300)
        For i As Integer = 1 To 60
            lvw.Items.Add(New ListViewItem({"楼" & i, "备注 " & i}))
        Next
        frmList.Controls.Add(lvw)
        Dim dlg As New frmListViewPrintSet
        dlg.m_objListView = lvw
        dlg.m_strReportTitle = "楼栋信息"
        dlg.m_strReportSubTitle = "分店:001"
        dlg.m_blnPageVerTypeFlg = True
        dlg.Show()
        ProgramSession.Pump()
        Try
            Dim intPortrait As Integer
            Dim objDoc As PrintDocument = PreviewDocument(dlg, intPortrait)
            Assert.Equal("楼栋信息", objDoc.DocumentName)
            Assert.False(objDoc.DefaultPageSettings.Landscape)
            ' 60 rows do not fit on one page: the list goes on over the next.
            Assert.True(intPortrait >= 2, "pages: " & intPortrait)

            ' The user turns the paper: the same rows then take more (lower) pages.
            dlg.ComboBoxEx2.SelectedIndex = 1
            Dim intLandscape As Integer
            objDoc = PreviewDocument(dlg, intLandscape)
            Assert.True(objDoc.DefaultPageSettings.Landscape)
            Assert.True(intLandscape > intPortrait, "portrait " & intPortrait & ", landscape " & intLandscape)

            ' A short list is one page.
            For i As Integer = lvw.Items.Count - 1 To 3 Step -1
                lvw.Items.RemoveAt(i)
            Next
            Dim intShort As Integer
            PreviewDocument(dlg, intShort)
            Assert.Equal(1, intShort)
        Finally
            dlg.Close()
            frmList.Dispose()
        End Try
    End Sub
End Class
