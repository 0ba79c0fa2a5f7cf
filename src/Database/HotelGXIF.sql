-- HotelGXIF: schema of the hotel database that the program's SQL reads and writes.
-- Worked out from the SQL in src/*.vb (the strings passed to GetDateSet / RunCommSql /
-- GetDateFromDB): every table that SQL names, with every column it names for that table;
-- types from how the SQL and the code use each column (quoted values => varchar/nvarchar,
-- numbers and arithmetic => int/float, dates and GetDate() => datetime, photos => image).
-- Plain portable CREATE TABLE statements; the data-host stand-in (stubs/GXIFServer) runs them
-- on SQLite when it creates its database file.
-- Auto-number keys: a ListNo/List_No column (and User_Group.Group_No) that the code never
-- inserts but reads back is declared INTEGER PRIMARY KEY, so that SQLite numbers it.
-- Rows: only what a new installation needs (at the end of this file): the hotel, its
-- administrator with group and rights, the version row, the kinds of basic codes, one member
-- type and the room states.
-- The stored licence tables (syscolumnperties, ModulePerties, ModuleTempPerties) get no rows.

CREATE TABLE CGS_Bill_Inform (
    Bill_No varchar(50),
    CGS_Count int,
    TradeUser nvarchar(100),
    BillState int,
    Send_Time datetime,
    Send_Man nvarchar(100),
    CheckUser nvarchar(100),
    CGS_Runs nvarchar(100),
    TradeTime datetime,
    Chain_No varchar(50),
    Send_OPUser nvarchar(100),
    StockFlag int,
    Send_Count int,
    Remarks nvarchar(1000),
    Chain_Name nvarchar(100),
    CheckTime datetime,
    CGS_UseDate datetime,
    Send_OPTime datetime,
    Send_Remarks nvarchar(1000),
    Item_Type nvarchar(100)
);

CREATE TABLE CGS_Bill_Item (
    ListNo INTEGER PRIMARY KEY,
    Bill_No varchar(50),
    TradeTime datetime,
    TradeUser nvarchar(100),
    Item_No varchar(50),
    Item_Name nvarchar(100),
    Item_Spell varchar(50),
    Item_Unite nvarchar(100),
    Item_Type nvarchar(100),
    Item_Price float,
    CGS_Count float,
    Send_Count float,
    Remarks nvarchar(1000)
);

CREATE TABLE CGS_Item_List (
    ListNo INTEGER PRIMARY KEY,
    ItemNo varchar(50),
    TypeListNo int REFERENCES CGS_Item_Type (ListNo) ON DELETE CASCADE,
    wximage2 nvarchar(1000),
    Enabled int,
    wxRemarks nvarchar(1000),
    ItemSpell varchar(50),
    ItemPrice float,
    BarCode varchar(50),
    wximage1 nvarchar(1000),
    wximage nvarchar(1000),
    wxmall int,
    Remarks nvarchar(1000),
    wxitemtype nvarchar(100),
    ItemSpec nvarchar(100),
    wximage3 nvarchar(1000),
    ItemName nvarchar(100),
    ItemUnite nvarchar(100)
);

CREATE TABLE CGS_Item_Type (
    ListNo INTEGER PRIMARY KEY,
    Item_Type nvarchar(100),
    Remarks nvarchar(1000)
);

CREATE TABLE Chain_Infor (
    Chain_No varchar(50),
    Chain_Name nvarchar(100),
    CityName nvarchar(100),
    Chain_Address nvarchar(1000),
    Chain_Img nvarchar(1000),
    Chain_Remarks nvarchar(1000),
    AddressUrl nvarchar(1000),
    NoShowUser nvarchar(100),
    Chain_Type nvarchar(100),
    Type_Name nvarchar(100),
    NightCheckFlag int,
    NightCheckTime datetime,
    NewTime datetime,
    TempFixLock nvarchar(100)
);

CREATE TABLE GXIFM_Bill_Item (
    Item_TypeT nvarchar(100),
    Item_Price float,
    Item_Count float,
    Item_Rate float,
    Bill_No varchar(50),
    Item_TypeM nvarchar(100),
    Item_Name nvarchar(100),
    Item_Unite nvarchar(100),
    OrderTime datetime
);

CREATE TABLE GXIFM_CommPos_Bill (
    Runs_Name nvarchar(100),
    ReckonTime datetime,
    Bill_No varchar(50),
    Man_Count float,
    Consum_ZKQ float,
    Consum_Ser float,
    AllBillRate float,
    PayFor_Sum float,
    Chain_No varchar(50),
    DepartName nvarchar(100),
    Table_No varchar(50),
    PayFor_Type nvarchar(100),
    ReckonMan nvarchar(100)
);

CREATE TABLE GXIFM_CommPos_Bill_Item (
    Item_Type nvarchar(100),
    Item_Price float,
    Item_Count float,
    Item_Rate float,
    Bill_No varchar(50),
    Item_Name nvarchar(100),
    Item_Unite nvarchar(100),
    OrderTime datetime
);

CREATE TABLE GXIFM_CommPos_Reckon (
    PayForType nvarchar(100),
    PayForVal float,
    Bill_No varchar(50)
);

CREATE TABLE GXIFM_CommPos_ReckonBack (
    TradeTime datetime,
    Chain_No varchar(50),
    DepartName nvarchar(100),
    SumValA float,
    ReckonTimeA nvarchar(100),
    ReckonManA nvarchar(100),
    TradeMan nvarchar(100),
    PayForTypeA nvarchar(100),
    Bill_No varchar(50),
    PayForTypeB nvarchar(100),
    Remarks nvarchar(1000),
    PayForA nvarchar(100),
    SumValB float,
    PayForB nvarchar(100),
    Table_No varchar(50)
);

CREATE TABLE GXIFM_DepartName (
    DepartName nvarchar(100),
    Chain_No varchar(50),
    DepartType int
);

CREATE TABLE GXIFM_Meal_Bill (
    Bill_No varchar(50),
    Reckoning_Date datetime,
    AllBillRate float,
    Consum_Server float,
    Meal_Type nvarchar(100),
    Consum_Fact float,
    Custom_Count float,
    Depart_Name nvarchar(100),
    Chain_No varchar(50),
    Table_No varchar(50),
    PayForType nvarchar(100),
    Reckoning_Man nvarchar(100),
    Consum_Sum float
);

CREATE TABLE GXIFM_Reckon_List (
    PayForType nvarchar(100),
    PayForVal float,
    Bill_No varchar(50)
);

CREATE TABLE GXIFM_Sn_Bill (
    Bill_No varchar(50),
    ReckonTime datetime,
    Chain_No varchar(50),
    Table_No varchar(50),
    PayFor_Type nvarchar(100),
    ReckonMan nvarchar(100),
    Runs_Name nvarchar(100),
    Man_Count float,
    Consum_Sum float,
    AllBillRate float,
    PayFor_Sum float
);

CREATE TABLE GXIFM_Sn_Bill_Item (
    Item_Type nvarchar(100),
    Item_Count float,
    Item_Price float,
    Item_Rate float,
    Bill_No varchar(50),
    Item_Name nvarchar(100),
    Item_Unite nvarchar(100),
    OrderTime datetime
);

CREATE TABLE GXIFM_Sn_Reckon (
    PayForType nvarchar(100),
    PayForVal float,
    Bill_No varchar(50)
);

CREATE TABLE GXIFM_Sn_ReckonBack (
    TradeTime datetime,
    Chain_No varchar(50),
    SumValA float,
    ReckonTimeA nvarchar(100),
    ReckonManA nvarchar(100),
    TradeMan nvarchar(100),
    PayForTypeA nvarchar(100),
    Bill_No varchar(50),
    Remarks nvarchar(1000),
    PayForA nvarchar(100),
    Table_No varchar(50)
);

CREATE TABLE ModulePerties (
    xname nvarchar(1000),
    id int
);

CREATE TABLE ModuleTempPerties (
    xname nvarchar(1000),
    id int
);

CREATE TABLE MT_Order_Inform (
    OrderNo varchar(50),
    MT_Date datetime,
    Order_State int,
    GuestName nvarchar(100),
    MT_Title nvarchar(100),
    LinkMan nvarchar(100),
    LinkTelNo varchar(50),
    Remarks nvarchar(1000),
    MadeTime datetime,
    MadeMan nvarchar(100),
    Chain_No varchar(50),
    MT_EndDay datetime
);

CREATE TABLE MT_Order_Room_List (
    ListNo INTEGER PRIMARY KEY,
    Room_No varchar(50),
    Room_Name nvarchar(100),
    MT_Day datetime,
    MT_Runs nvarchar(100),
    OrderNo varchar(50)
);

CREATE TABLE MT_Room_Inform (
    ListNo INTEGER PRIMARY KEY,
    MT_RoomNo varchar(50),
    MT_Name nvarchar(100),
    MT_Type nvarchar(100),
    Remarks nvarchar(1000),
    MT_BListNo int,
    MT_Floor int,
    MT_Area nvarchar(100),
    MT_ManCount int
);

CREATE TABLE Pmbasic_Inform (
    Item_Value nvarchar(1000),
    Basic_Type nvarchar(100),
    Item_Temp nvarchar(1000)
);

CREATE TABLE RENTATIX_CommPos_Bill (
    Bill_No varchar(50),
    ReckonTime datetime,
    Chain_No varchar(50),
    DepartName nvarchar(100),
    AllBillRate float,
    Consum_Ser float,
    Runs_Name nvarchar(100),
    PayFor_Sum float,
    Man_Count float
);

CREATE TABLE RENTATIX_CommPos_Bill_Item (
    Item_Type nvarchar(100),
    Item_Price float,
    Item_Count float,
    Item_Rate float,
    Bill_No varchar(50)
);

CREATE TABLE RENTATIX_CommPos_Reckon (
    PayForType nvarchar(100),
    PayForVal float,
    Bill_No varchar(50)
);

CREATE TABLE RENTATIX_Sn_Bill (
    Bill_No varchar(50),
    ReckonTime datetime,
    Chain_No varchar(50),
    AllBillRate float,
    Runs_Name nvarchar(100),
    PayFor_Sum float,
    Man_Count float
);

CREATE TABLE RENTATIX_Sn_Bill_Item (
    Item_Type nvarchar(100),
    Item_Price float,
    Item_Count float,
    Item_Rate float,
    Bill_No varchar(50)
);

CREATE TABLE RENTATIX_Sn_Reckon (
    PayForType nvarchar(100),
    PayForVal float,
    Bill_No varchar(50)
);

CREATE TABLE Sys_Group_Quanxian (
    Modul_Name nvarchar(100),
    Modul_Caption nvarchar(100),
    Use_Flag int,
    Group_No varchar(50)
);

CREATE TABLE Sys_Menu_App (
    App_TypeID int,
    App_Name nvarchar(100)
);

CREATE TABLE Sys_Menu_List (
    Parent_Modul nvarchar(100),
    Modul_Name nvarchar(100),
    App_TypeID int,
    Order_List int
);

CREATE TABLE syscolumnperties (
    xname nvarchar(1000),
    id int
);

CREATE TABLE TCP_Bill_Inform (
    TradeTime datetime,
    PrintTemp nvarchar(1000),
    DListNo int,
    Bill_No varchar(50),
    ReckonMan nvarchar(100),
    BillState int,
    ReckonTime datetime,
    Chain_No varchar(50),
    ItemValue float,
    ShouldValue float,
    FactValue float,
    AllBillRate float,
    TableNo varchar(50),
    TableName nvarchar(100),
    TradeMan nvarchar(100),
    RunName nvarchar(100),
    CustomName nvarchar(100),
    ManCount int,
    RateVal float,
    ItemCount int,
    CustomNo varchar(50),
    Sub_No varchar(50),
    Remarks nvarchar(1000)
);

CREATE TABLE TCP_Bill_Item (
    TradeTime datetime,
    Bill_No varchar(50),
    TradeMan nvarchar(100),
    ItemName nvarchar(100),
    ItemCount float,
    ItemPrice float,
    ItemValue float,
    ItemNo varchar(50),
    ItemType nvarchar(100),
    FreePrice float,
    ItemUnite nvarchar(100)
);

CREATE TABLE TCP_Bill_PayFor (
    PayForType nvarchar(100),
    PayForVal float,
    Bill_No varchar(50)
);

CREATE TABLE TCP_Depart_Inform (
    ListNo INTEGER PRIMARY KEY,
    DepartName nvarchar(100),
    Chain_No varchar(50)
);

CREATE TABLE TCP_Item_Delete_List (
    ListNo INTEGER PRIMARY KEY,
    DelTime datetime,
    DListNo int,
    DelMan nvarchar(100),
    TradeMan nvarchar(100),
    ItemPrice float,
    TableNo varchar(50),
    DelCount int,
    TradeTime datetime,
    Bill_No varchar(50),
    DelRemarks nvarchar(1000),
    DelTyp nvarchar(100),
    ItemType nvarchar(100),
    ItemCount int,
    ItemNo varchar(50),
    RunName nvarchar(100),
    ItemName nvarchar(100),
    ItemUnite nvarchar(100)
);

CREATE TABLE TCP_Item_Free_List (
    ListNo INTEGER PRIMARY KEY,
    FreeTime datetime,
    DListNo int,
    FreeMan nvarchar(100),
    TradeMan nvarchar(100),
    ItemPrice float,
    TableNo varchar(50),
    TradeTime datetime,
    Bill_No varchar(50),
    ItemType nvarchar(100),
    ItemCount int,
    ItemNo varchar(50),
    RunName nvarchar(100),
    ItemName nvarchar(100),
    ItemUnite nvarchar(100)
);

CREATE TABLE TCP_ManTel_List (
    ListNo INTEGER PRIMARY KEY,
    BarImg image,
    TelNo varchar(50),
    LastTime datetime
);

CREATE TABLE TCP_ReckonBack_List (
    ListNo INTEGER PRIMARY KEY,
    TradeTime datetime,
    Chain_No varchar(50),
    DListNo int,
    TradeMan nvarchar(100),
    ReckonValue float,
    TradeText nvarchar(1000),
    ReckonTempR nvarchar(100),
    ReckonTime datetime,
    ReckonPayFor nvarchar(100),
    Bill_No varchar(50),
    ReckonTemp nvarchar(1000),
    ReckonMan nvarchar(100),
    ReckonTimeR nvarchar(100),
    ReckonManR nvarchar(100),
    ReckonValueR float,
    ReckonPayForR nvarchar(100),
    TradeFlag int
);

CREATE TABLE TR_Agency_Inform (
    ListNo INTEGER PRIMARY KEY,
    Comp_TelNo varchar(50),
    Remarks nvarchar(1000),
    Comp_Address nvarchar(1000),
    Comp_No varchar(50),
    Comp_LinkMan nvarchar(100),
    Comp_Spell varchar(50),
    Comp_Name nvarchar(100),
    Chain_No varchar(50)
);

CREATE TABLE TR_Agency_PayList (
    ListNo INTEGER PRIMARY KEY,
    AListNo int,
    PayForType nvarchar(100),
    PayForVal float,
    RDCount int,
    TradeMan nvarchar(100),
    TradeTime datetime,
    PayForMan nvarchar(100),
    Remarks nvarchar(1000)
);

CREATE TABLE TR_Agency_RoomList (
    ListNo INTEGER PRIMARY KEY,
    AgencyVal float,
    AListNo int,
    AgState int,
    RoomPrice float,
    RoomDay datetime,
    PayListNo int,
    Order_No varchar(50),
    Room_No varchar(50),
    RoomType nvarchar(100),
    ManName nvarchar(100),
    BListNo int,
    TradeMan nvarchar(100),
    TradeTime datetime,
    PayForTime datetime
);

CREATE TABLE TR_Agency_RoomType (
    ListNo INTEGER PRIMARY KEY,
    RoomType nvarchar(100),
    RoomPrice float,
    AgencyVal float,
    AListNo int
);

CREATE TABLE TR_AppNews_List (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    OrderID int,
    Enabled int,
    TradeMan nvarchar(100),
    News_Text nvarchar(1000),
    TradeTime datetime,
    News_Img nvarchar(1000),
    News_Type int,
    EndTime datetime,
    News_Title nvarchar(100),
    IndexFlg int
);

CREATE TABLE TR_AppNews_RoomType (
    ListNo INTEGER PRIMARY KEY,
    AListNo int,
    Room_Type nvarchar(100),
    RoomPrice float,
    ItemState int,
    RoomCount int
);

CREATE TABLE TR_Area_List (
    Area_Name nvarchar(100),
    Area_Code varchar(50),
    Area_CodeB varchar(50)
);

CREATE TABLE TR_Basic_Item (
    ListNo INTEGER PRIMARY KEY,
    Item_Type nvarchar(100),
    Item_Name nvarchar(100),
    Chain_No varchar(50),
    Item_Text nvarchar(1000),
    OrderNo int
);

CREATE TABLE TR_Basic_Type (
    Item_Type nvarchar(100),
    Order_No varchar(50),
    TypeID int
);

CREATE TABLE TR_BlackList (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    Chain_Name nvarchar(100),
    TradeTime datetime,
    TradeMan nvarchar(100),
    BlackName nvarchar(100),
    BlackSex varchar(50),
    BlackIDType nvarchar(100),
    BlackIDNo varchar(50),
    Remarks nvarchar(1000),
    PhotoFlag int,
    BlackPhoto image
);

CREATE TABLE TR_Book_RoomType (
    ListNo INTEGER PRIMARY KEY,
    Order_No varchar(50),
    Room_Type nvarchar(100),
    Room_Count float,
    RoomPrice float
);

CREATE TABLE TR_Build (
    ListNo INTEGER PRIMARY KEY,
    BuildName nvarchar(100),
    Remarks nvarchar(1000),
    Chain_No varchar(50)
);

CREATE TABLE TR_Car_Card_List (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    CardNo varchar(50)
);

CREATE TABLE TR_Car_Order_List (
    ListNo INTEGER PRIMARY KEY,
    BillState int,
    BillValue float,
    Chain_No varchar(50),
    ReckonTime datetime,
    CardNo varchar(50),
    Sub_Hours int,
    CarNo varchar(50),
    EndTime datetime,
    StartTime datetime,
    CardType nvarchar(100),
    Sub_BListNo int,
    Sub_RoomNo varchar(50),
    Sub_Man nvarchar(100),
    Sub_Time datetime,
    Sub_User nvarchar(100),
    Remarks nvarchar(1000)
);

CREATE TABLE TR_CashOut_List (
    ListNo INTEGER PRIMARY KEY,
    CheckMan nvarchar(100),
    TradeMan nvarchar(100),
    RoomNo varchar(50),
    ItemState int,
    TradeTime datetime,
    BillDate datetime,
    ItemText nvarchar(1000),
    ItemType nvarchar(100),
    ItemValue float,
    CheckTime datetime,
    Chain_No varchar(50),
    Chain_Name nvarchar(100)
);

CREATE TABLE TR_CheckItem_List (
    ListNo INTEGER PRIMARY KEY,
    CheckMan nvarchar(100),
    TradeMan nvarchar(100),
    ItemID int,
    ItemState int,
    TradeTime datetime,
    CheckTime datetime,
    ItemText nvarchar(1000),
    CheckText nvarchar(1000),
    Chain_No varchar(50),
    Chain_Name nvarchar(100)
);

CREATE TABLE TR_Config (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    Item_Name nvarchar(100),
    Item_Value nvarchar(1000)
);

CREATE TABLE TR_Consume_List (
    ListNo INTEGER PRIMARY KEY,
    Order_No varchar(50),
    Room_No varchar(50),
    BListNo int,
    PayFor_Value float,
    Item_Value float,
    TradeTime datetime,
    TradeUser nvarchar(100),
    Item_Name nvarchar(100),
    PayFor_Type nvarchar(100),
    Item_State nvarchar(100),
    Remarks nvarchar(1000),
    Item_Type nvarchar(100),
    Item_Count float,
    VIP_Flag int,
    CheckOk int,
    StrikeListNo int,
    OrigBListNo int,
    Item_No varchar(50),
    Item_Spell varchar(50),
    Item_Unite nvarchar(100),
    Item_Price float,
    Credit_Flag int,
    HavePrintTimes int,
    Stock_Flag int,
    PayOtherListNo int,
    PayUpListNo int,
    VBListNo int,
    MBillNo varchar(50),
    RoomBar int,
    SBillNo varchar(50)
);

CREATE TABLE TR_Consume_TransList (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    TradeTime datetime,
    TradeMan nvarchar(100),
    OrderNo_Old nvarchar(100),
    RoomNo_Old nvarchar(100),
    OrderNo_New nvarchar(100),
    RoomNo_New nvarchar(100),
    ItemCount int,
    ScoreValue float,
    PayForValue float,
    ListNoTemp nvarchar(1000)
);

CREATE TABLE TR_Custom_Dubt_List (
    ListNo INTEGER PRIMARY KEY,
    TradeTime datetime,
    Chain_No varchar(50),
    ScoreValue float,
    ConsumeListNo float,
    HangState int,
    ClearTime datetime,
    CustomListNo int,
    PayForValue float,
    TradeMan nvarchar(100),
    FreeFlag int,
    PayForType nvarchar(100),
    InvoiceFlag int,
    OrderNo varchar(50),
    Remarks nvarchar(1000),
    DepartName nvarchar(100),
    OTAOrderNo varchar(50),
    AppTypeID int,
    ManName nvarchar(100),
    DoType nvarchar(100),
    InvoiceTime datetime,
    PayOtherListNo int,
    Sub_No varchar(50),
    PayUpListNo float
);

CREATE TABLE TR_Custom_Inform (
    ListNo INTEGER PRIMARY KEY,
    CustomName nvarchar(100),
    CustomType nvarchar(100),
    HangLimit float,
    HangSumAll float,
    Chain_No varchar(50),
    CustomNo varchar(50),
    CustomState nvarchar(100),
    HangFlag int,
    ScoreSumAll float,
    AgreeSaler nvarchar(100),
    AgreeStart datetime,
    AgreeEnd datetime,
    LinkMan nvarchar(100),
    LinkTelNo varchar(50),
    LinkFax varchar(50),
    Remarks nvarchar(1000),
    RateName nvarchar(100),
    CustomSpell varchar(50),
    AgreeNo varchar(50),
    AgreeType nvarchar(100),
    AgreeSettlementType nvarchar(100),
    LinkManIDNo varchar(50),
    LinkManAddress nvarchar(1000),
    LinkManLike nvarchar(100),
    LinkManJH nvarchar(100),
    TradeMan nvarchar(100),
    AgreeDate datetime,
    LinkManIDType nvarchar(100),
    TradeTime datetime,
    LinkManDepart nvarchar(100),
    LinkManSex varchar(50),
    LinkManBorth datetime,
    HangPswd varchar(50),
    LinkManDuty nvarchar(100)
);

CREATE TABLE TR_Custom_RoomType_List (
    ListNo INTEGER PRIMARY KEY,
    CustomListNo float,
    RoomType nvarchar(100),
    RoomPrice float
);

CREATE TABLE TR_Goods_Check (
    ListNo INTEGER PRIMARY KEY,
    GetOutTime datetime,
    TradeMan nvarchar(100),
    RoomNo varchar(50),
    GuestName nvarchar(100),
    GetOutFlag int,
    TradeTime datetime,
    GetOutMan nvarchar(100),
    Remarks nvarchar(1000),
    GoodsNo varchar(50),
    Chain_No varchar(50)
);

CREATE TABLE TR_His_Custom_Inform (
    ListNo INTEGER PRIMARY KEY,
    His_IDNo varchar(50),
    His_Name nvarchar(100),
    Chain_No varchar(50),
    His_Sex varchar(50),
    His_Company nvarchar(100),
    His_Area nvarchar(100),
    His_Address nvarchar(1000),
    His_TelNo varchar(50),
    Remarks nvarchar(1000),
    His_Borth datetime,
    His_National nvarchar(100),
    His_SumValue float,
    TradeTime datetime,
    His_Nation nvarchar(100),
    His_SumRooms float,
    His_SumCount int,
    His_IDType nvarchar(100),
    His_Job nvarchar(100),
    His_Custom nvarchar(100),
    KP_BankNo varchar(50),
    KP_TaxNo varchar(50),
    Car_Color nvarchar(100),
    KP_BankName nvarchar(100),
    Car_No varchar(50),
    His_PostAdr nvarchar(100),
    KP_Company nvarchar(100),
    His_Religion nvarchar(100),
    KP_Remarks nvarchar(1000),
    His_Habit nvarchar(100),
    Car_Type nvarchar(100),
    His_Like nvarchar(100)
);

CREATE TABLE TR_His_Custom_Temp (
    ListNo INTEGER PRIMARY KEY,
    HListNo float,
    TypeID int,
    RoomNo varchar(50),
    Text1 nvarchar(1000),
    Text2 nvarchar(1000),
    TradeTime datetime,
    ItemDay datetime,
    TradeMan nvarchar(100)
);

CREATE TABLE TR_Item_List (
    ListNo INTEGER PRIMARY KEY,
    Item_No varchar(50),
    Item_Name nvarchar(100),
    Item_Spell varchar(50),
    Item_Unite nvarchar(100),
    Item_Price float,
    StockFlag int,
    Vip_Flag int,
    PriceFlag int,
    RoomBar int,
    TypeListNo int,
    Enabled int,
    DisGood int,
    Item_BarCode varchar(50),
    CGS_ItemNo varchar(50),
    Remarks nvarchar(1000),
    OrderNo int,
    Item_Spec nvarchar(100),
    StockPrice float
);

CREATE TABLE TR_Item_Type (
    ListNo INTEGER PRIMARY KEY,
    Item_Type nvarchar(100),
    DisGood int,
    Chain_No varchar(50),
    SysFlag int
);

CREATE TABLE TR_LendOut_Item (
    ListNo INTEGER PRIMARY KEY,
    ItemCount int,
    LendCount float DEFAULT 0,
    ItemName nvarchar(100),
    Chain_No varchar(50),
    ItemSpell varchar(50),
    ItemPrice float,
    FreeFlag int,
    ItemValue float
);

CREATE TABLE TR_LendOut_List (
    ListNo INTEGER PRIMARY KEY,
    BListNo int,
    Custom_Name nvarchar(100),
    ItemPrice float,
    ReturnMan nvarchar(100),
    Order_No varchar(50),
    LendOutTime datetime,
    ReturnTime datetime,
    Remarks nvarchar(1000),
    FreeFlag int,
    Room_No varchar(50),
    LendOutMan nvarchar(100),
    ItemValue float,
    LendOutState int,
    ItemName nvarchar(100),
    LendOutCount int,
    Chain_No varchar(50),
    CBListNo int
);

CREATE TABLE TR_Lost_List (
    ListNo INTEGER PRIMARY KEY,
    GetComm nvarchar(1000),
    PickUpMan nvarchar(100),
    TradeMan nvarchar(100),
    LostState int,
    TradeTime datetime,
    GetTime datetime,
    PickUpComm nvarchar(1000),
    PickUpTime datetime,
    GetMan nvarchar(100),
    LostName nvarchar(100),
    Chain_No varchar(50)
);

CREATE TABLE TR_Maintain_List (
    ListNo INTEGER PRIMARY KEY,
    TradeMan nvarchar(100),
    RoomNo varchar(50),
    TradeTime datetime,
    Remarks nvarchar(1000),
    DoType nvarchar(100),
    EndTime datetime,
    StartTime datetime,
    Chain_No varchar(50)
);

CREATE TABLE TR_ManID_List (
    ListNo INTEGER PRIMARY KEY,
    ManPhoto image,
    ManIDNo varchar(50),
    LastTime datetime
);

CREATE TABLE TR_Message_List (
    ListNo INTEGER PRIMARY KEY,
    MsgText nvarchar(1000),
    MsgState int,
    Chain_No varchar(50),
    TradeMan nvarchar(100),
    TradeTime datetime,
    MsgAutoTime datetime,
    MsgOkMan nvarchar(1000),
    MsgAutoFlag int,
    Room_No varchar(50),
    MsgType nvarchar(1000),
    MsgEveryDay int
);

CREATE TABLE TR_MobileParam (
    Banner nvarchar(1000),
    Activities nvarchar(1000),
    BottomImg nvarchar(1000),
    Notice nvarchar(1000),
    RemindText nvarchar(1000),
    HotelText nvarchar(1000),
    SelRoomText nvarchar(1000),
    CheckInText nvarchar(1000),
    intCanSelRoom int,
    intCanCheckIn int,
    RoomNexAddText nvarchar(1000),
    intCanNextAdd int,
    Phone varchar(50),
    Title nvarchar(100)
);

CREATE TABLE TR_MoveTo_Bill (
    Trade_Date datetime,
    Chain_No varchar(50),
    OutStock_Name nvarchar(100),
    InStock_Name nvarchar(100),
    Bill_No varchar(50),
    OutBill_No varchar(50),
    InBill_No varchar(50),
    OutDepart_Name nvarchar(100),
    OutReci_Man nvarchar(100),
    Check_Flag int,
    Trade_Man nvarchar(100),
    Item_Count float,
    Remarks nvarchar(1000),
    Item_Value float,
    MadeTime datetime,
    Check_Man nvarchar(100),
    Check_Date datetime,
    InComp_No varchar(50),
    InComp_Name nvarchar(100)
);

CREATE TABLE TR_MoveTo_Bill_Item (
    List_No INTEGER PRIMARY KEY,
    Bill_No varchar(50) REFERENCES TR_MoveTo_Bill (Bill_No) ON DELETE CASCADE,
    Item_Price float,
    Item_Speci nvarchar(100),
    Item_Value float,
    Item_No varchar(50),
    Item_Count float,
    Item_Unite nvarchar(100),
    Item_Type nvarchar(100),
    Item_Spell varchar(50),
    Item_Name nvarchar(100),
    Trade_Time datetime,
    Remarks nvarchar(1000)
);

CREATE TABLE TR_Night_Check_List (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    CheckDate datetime,
    TradeTime datetime
);

CREATE TABLE TR_Night_Date (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    SystemDate datetime
);

CREATE TABLE TR_Night_Rent_List (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    TradeTime datetime,
    DoTypeID int,
    CheckDate datetime,
    UserName nvarchar(100)
);

CREATE TABLE TR_OPC_LogList (
    ListNo INTEGER PRIMARY KEY,
    TradeTime datetime,
    LogText nvarchar(1000),
    Chain_No varchar(50)
);

CREATE TABLE TR_Order_Book_TakeIn (
    Room_No varchar(50),
    TradeTime datetime,
    TradeMan nvarchar(100),
    Order_No varchar(50),
    DoType int,
    BListNo int,
    TackInTime datetime
);

CREATE TABLE TR_Order_Inform (
    Order_No varchar(50),
    Order_State int,
    SelRoomState int,
    Chain_No varchar(50),
    Custom_Type nvarchar(100),
    Vip_SubNo varchar(50),
    Custom_No varchar(50),
    RoomViewFlag int,
    Custom_Name nvarchar(100),
    MadeTime datetime,
    Book_Type nvarchar(100),
    CheckInTime datetime,
    CheckOutTime datetime,
    CheckDays int,
    WillTime datetime,
    BookCount int,
    Book_LinkMan nvarchar(100),
    Book_LinkTel varchar(50),
    Custom_Company nvarchar(100),
    Remarks nvarchar(1000),
    TempFlag int,
    ReckonTime datetime,
    ReckonMan nvarchar(100),
    PayForTypeTemp nvarchar(1000),
    intSMS int,
    OTAOrderNo varchar(50),
    OTANoShow int,
    MadeMan nvarchar(100),
    Lady_Count int,
    Man_Count float,
    SalerName nvarchar(100),
    intGuaran int,
    Custom_Source nvarchar(100),
    RateName nvarchar(100),
    intVIPCity int,
    SelRoomCount int,
    ReckListNo int,
    PrintTimes int,
    InvoiceFlg int,
    ReckonText nvarchar(1000),
    OTAOrderFlag int,
    TempFix int,
    RoomNoTemp nvarchar(1000),
    PayOtherListNo int,
    PayUpListNo float,
    HBCBType nvarchar(100)
);

CREATE TABLE TR_Order_Room_List (
    ListNo INTEGER PRIMARY KEY,
    Room_No varchar(50),
    Order_No varchar(50),
    Room_BillState float,
    Cancel_Date datetime,
    SelectRoomTime datetime,
    MorningIn nvarchar(100),
    Sited_LongFlag int,
    AddNextFlag int,
    Sited_FreeFlag int,
    Man_Name nvarchar(100),
    Man_Sex varchar(50),
    Sited_TimeFlag int,
    RoomBorrowTemp nvarchar(1000),
    IsMainRoom int,
    Sited_AddBedFlag int,
    Sited_FazeFlag int,
    RoomPrice float,
    Man_Count int,
    SecrecyFlag int,
    Into_Date datetime,
    Man_IDNo varchar(50),
    room_type nvarchar(100),
    Sited_Days float,
    Man_TelNo varchar(50),
    Man_NationA nvarchar(100),
    Man_IDNoB nvarchar(100),
    Man_IDType nvarchar(100),
    Man_IDTypeB nvarchar(100),
    Man_SexA varchar(50),
    Man_IDTypeA nvarchar(100),
    Man_Nationality nvarchar(100),
    Man_TelNoA varchar(50),
    Man_NameA nvarchar(100),
    Man_Company nvarchar(100),
    Man_NationB nvarchar(100),
    Man_SexB varchar(50),
    Man_From varchar(50),
    Man_BorthB datetime,
    Man_TelNoB varchar(50),
    Man_IDNoA nvarchar(100),
    Man_To nvarchar(100),
    Man_BorthA datetime,
    Remarks nvarchar(1000),
    Man_Address nvarchar(1000),
    Man_NameB nvarchar(100),
    Breakfast nvarchar(100),
    Man_AddressA nvarchar(1000),
    Man_Reason nvarchar(100),
    Man_Area nvarchar(100),
    Man_Nation nvarchar(100),
    Man_Borth datetime,
    Man_AddressB nvarchar(1000),
    RateName nvarchar(100),
    Comp_No varchar(50),
    RZDelayHour nvarchar(100),
    ZDDelayHour nvarchar(100),
    TimeID int,
    TradeMan nvarchar(100),
    Room_BedCount int,
    Room_PriceT float,
    Room_Service float,
    Room_PriceS float,
    Room_Price float,
    Room_OldState float,
    DefCancel_Time datetime,
    HadNightCheck int,
    Room_SetOkFlag int,
    Room_SetOkUser nvarchar(100),
    WebVipFlag int,
    wxid varchar(50),
    UpdateID int,
    HisListNo float
);

CREATE TABLE TR_Order_RoomPrice_List (
    ListNo INTEGER PRIMARY KEY,
    HotelDay datetime,
    RoomPrice float,
    UsedFlag int,
    BListNo float,
    TradeTime datetime,
    UserName nvarchar(100)
);

CREATE TABLE TR_PayOther_List (
    ListNo INTEGER PRIMARY KEY,
    EndTime datetime,
    PayUp_Cash float,
    PayUp_Credit float,
    PayUp_VIP float,
    PayUp_Hang float,
    PayUp_Ticket float,
    PayUp_WX float,
    PayUp_ALI float,
    PayUp_SM float,
    PayUp_Other float,
    PayUp_Sum float,
    Chain_No varchar(50),
    PayLast_Cash float,
    PayLast_Credit float,
    PayLast_VIP float,
    PayLast_Hang float,
    PayLast_Ticket float,
    PayLast_WX float,
    PayLast_ALI float,
    PayLast_SM float,
    PayLast_Other float,
    PayLast_Sum float,
    CheckFlag int,
    CheckTime datetime,
    CheckMan nvarchar(100),
    TradeTime datetime,
    TradeMan nvarchar(100),
    Remarks nvarchar(1000),
    StartTime datetime
);

CREATE TABLE TR_PayUp_List (
    ListNo INTEGER PRIMARY KEY,
    EndTime datetime,
    Chain_No varchar(50),
    Last_Cash float,
    Last_Credit float,
    Last_VIP float,
    Last_Hang float,
    Last_Ticket float,
    Last_WX float,
    Last_ALI float,
    Last_SM float,
    Last_Other float,
    In_Cash float,
    In_Credit float,
    In_VIP float,
    In_Hang float,
    In_Ticket float,
    In_WX float,
    In_ALI float,
    In_SM float,
    In_Other float,
    TradeTime datetime,
    TradeMan nvarchar(100),
    PayUp_Sum float,
    CheckFlag int,
    CheckTime datetime,
    CheckMan nvarchar(100),
    PayUp_WX float,
    PayUp_VIP float,
    PayUp_Credit float,
    PayUp_Other float,
    PayUp_ALI float,
    FreqName nvarchar(100),
    PayUp_Ticket float,
    Remarks nvarchar(1000),
    PayUp_Hang float,
    PayUp_SM float,
    PayUp_Cash float,
    StartTime datetime
);

CREATE TABLE TR_ReckonBack_List (
    ReckonTime datetime,
    TradeTime datetime,
    TradeMan nvarchar(100),
    TradeText nvarchar(1000),
    Order_No varchar(50)
);

CREATE TABLE TR_RepHotelCustomSource (
    ListNo INTEGER PRIMARY KEY,
    HotelDate datetime,
    Chain_No varchar(50),
    TypeID int,
    AVPriceY float,
    RoomPrice float,
    CZCountM int,
    RevPerM nvarchar(100),
    RoomCount int,
    CZCountY int,
    RevPerY nvarchar(100),
    CZRateValY float,
    CZCount int,
    CZRateVal float,
    RevPer nvarchar(100),
    CZRateValM float,
    AVPriceM float,
    ItemName nvarchar(100),
    AVPrice float
);

CREATE TABLE TR_Rephoteldaylist (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    rowid int,
    HotelDate datetime,
    CustomType nvarchar(100),
    TJ_RoomVal float,
    RoomScore float,
    TJ_SumVal float,
    Room_No varchar(50),
    RoomPrice float,
    Sited_TimeFlag int,
    Sited_FreeFlag int,
    TJ_TelVal float,
    TJ_FBVal float,
    TJ_PCVal float,
    TJ_VIPVal float,
    TJ_OtherVal float,
    Sited_LongFlag int,
    MorningIn int,
    Order_No varchar(50),
    Room_Type nvarchar(100),
    CustomName nvarchar(100),
    CustomIDNo varchar(50),
    Custom_No varchar(50),
    Vip_SubNo varchar(50),
    MainName nvarchar(100),
    ManNameA nvarchar(100),
    ManNameB nvarchar(100),
    BListNo int,
    SelectRoomTime datetime,
    Cancel_Date datetime,
    CustomSex varchar(50),
    Man_Count int,
    MadeMan nvarchar(100)
);

CREATE TABLE TR_RepHotelDayReport (
    ListNo INTEGER PRIMARY KEY,
    HotelDate datetime,
    DayVal float,
    YearVal float,
    TypeID int,
    SubID int,
    Chain_No varchar(50),
    MonthValB nvarchar(100),
    LMonthVal float,
    LYearVal float,
    MonthVal float,
    ItemName nvarchar(100)
);

CREATE TABLE TR_RepHotelPlan (
    ListNo INTEGER PRIMARY KEY,
    ItemName nvarchar(100),
    MonthVal float,
    YearVal float,
    Chain_No varchar(50),
    HotelMonth datetime,
    OrderID int
);

CREATE TABLE TR_RepNightSitedList (
    SumPayFor float,
    SumValue float,
    HotelDate datetime,
    Chain_No varchar(50),
    CustomType nvarchar(100),
    Sited_TimeFlag int,
    Sited_FreeFlag int,
    Sited_LongFlag int,
    Order_No varchar(50),
    Room_No varchar(50),
    Room_Type nvarchar(100),
    CustomName nvarchar(100),
    CustomIDNo varchar(50),
    BListNo int,
    RoomPrice float,
    SelectRoomTime datetime,
    Cancel_Date datetime
);

CREATE TABLE TR_Room_BreakFast_List (
    ListNo INTEGER PRIMARY KEY,
    Order_No varchar(50),
    Room_No varchar(50),
    RoomManName nvarchar(100),
    UsedMan nvarchar(100),
    Meal_Date datetime,
    PrintTimes int,
    UsedFlag int,
    TradeTime datetime,
    UserName nvarchar(100),
    UsedTime datetime,
    BListNo int,
    Meal_Price float,
    Chain_No varchar(50)
);

CREATE TABLE TR_Room_Fault_List (
    ListNo INTEGER PRIMARY KEY,
    Room_No varchar(50),
    BillState int,
    Chain_No varchar(50),
    TradeMan nvarchar(100),
    TradeTime datetime,
    OldRoomState int,
    Remarks nvarchar(1000),
    EndTime datetime,
    StartTime datetime,
    Room_Type nvarchar(100)
);

CREATE TABLE TR_Room_GASited (
    ListNo INTEGER PRIMARY KEY,
    xm nvarchar(100),
    xb nvarchar(100),
    mz nvarchar(100),
    sfzh nvarchar(100),
    zz nvarchar(100),
    rzsj nvarchar(100),
    fh nvarchar(100),
    csrq nvarchar(100),
    Chain_No varchar(50)
);

CREATE TABLE TR_Room_Inform (
    ListNo INTEGER PRIMARY KEY,
    Room_No varchar(50),
    Room_Name nvarchar(100),
    Room_State int,
    Room_Floor nvarchar(100),
    RowIndex int,
    Dirty_Flag int,
    Fault_Flag int,
    Keep_Flag int,
    Keep_Mark nvarchar(100),
    Msg_ListNo int,
    SetDirtyTime datetime,
    RoomText nvarchar(1000),
    Remarks nvarchar(1000),
    TypeListNo int,
    BuildListNo int,
    Room_LockNo varchar(50),
    Room_LockNo2 nvarchar(100),
    Room_TelNo varchar(50),
    Room_GANo varchar(50),
    Keep_OldState int,
    SetDirtyID int,
    CheckOk nvarchar(100)
);

CREATE TABLE TR_Room_MadeLock_List (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    TradeTime datetime,
    TradeMan nvarchar(100),
    Order_No varchar(50),
    Room_No varchar(50),
    Card_No varchar(50),
    LostFlag int,
    StartTime datetime,
    EndTime datetime,
    DoType nvarchar(100)
);

CREATE TABLE TR_Room_Parking_List (
    ListNo INTEGER PRIMARY KEY,
    Order_No varchar(50),
    Room_No varchar(50),
    RoomManName nvarchar(100),
    UsedMan nvarchar(100),
    Meal_Date datetime,
    PrintTimes int,
    UsedFlag int,
    CarNo varchar(50),
    TradeTime datetime,
    UserName nvarchar(100),
    UsedTime datetime,
    BListNo int,
    Meal_Price float,
    Chain_No varchar(50)
);

CREATE TABLE TR_Room_Rate_Day (
    ListNo INTEGER PRIMARY KEY,
    RateDay datetime,
    RatePrice float,
    RateListNo float
);

CREATE TABLE TR_Room_Rate_List (
    ListNo INTEGER PRIMARY KEY,
    Room_Type nvarchar(100),
    RatePrice float,
    Chain_No varchar(50),
    RateName nvarchar(100),
    NoShow int,
    Remarks nvarchar(1000),
    CustomType nvarchar(100),
    DelayRZ int,
    DelayZD int,
    RateValue float
);

CREATE TABLE TR_Room_State (
    ListNo INTEGER PRIMARY KEY,
    State_Name nvarchar(100),
    State_Color nvarchar(100),
    Remarks nvarchar(1000),
    TextColor nvarchar(1000)
);

CREATE TABLE TR_Room_State_List (
    ListNo INTEGER PRIMARY KEY,
    TradeTime datetime,
    Chain_No varchar(50),
    DoType int,
    User_Name nvarchar(100),
    Room_No varchar(50),
    Room_Type nvarchar(100),
    Remarks nvarchar(1000),
    StateOld int,
    TradeMan nvarchar(100),
    StateNew int,
    ClearValue float
);

CREATE TABLE TR_Room_Type (
    ListNo INTEGER PRIMARY KEY,
    Room_Type nvarchar(100),
    Room_Code varchar(50),
    Room_PriceS float,
    Chain_No varchar(50),
    Room_Price float,
    Room_Img nvarchar(1000),
    Remarks nvarchar(1000),
    Room_BookUpVal float,
    Room_PriceL float,
    Room_PriceT float,
    Room_PriceM float,
    Bed_Count int,
    Room_Service int,
    DispotVal float,
    Time_HourNum int,
    Time_HourAdd int,
    Time_UseFlag int,
    Room_OkVal float,
    Room_OkVal1 int,
    Room_OkVal2 int,
    Room_OkVal3 int,
    SetViewDays int
);

CREATE TABLE TR_Room_Type_Image (
    ListNo INTEGER PRIMARY KEY,
    Remarks nvarchar(1000),
    ImageName nvarchar(1000),
    TypeListNo int
);

CREATE TABLE TR_Room_Type_Time (
    ListNo INTEGER PRIMARY KEY,
    TypeListNo int,
    Time_HourNum int,
    Time_HourAdd float,
    Time_HourPrice float,
    Time_Name nvarchar(100)
);

CREATE TABLE TR_RoomCancelList (
    ListNo INTEGER PRIMARY KEY,
    RoomNo varchar(50),
    BListNo int,
    ViewFlag int,
    SubNo varchar(50),
    TradeTime datetime,
    SendTime datetime,
    SendCount int,
    ViewTime datetime,
    ViewUser nvarchar(100),
    SendID varchar(50)
);

CREATE TABLE TR_RoomCancelOkList (
    ListNo INTEGER PRIMARY KEY,
    TradeTime datetime,
    ViewFlag int,
    ViewTime datetime,
    ViewUser nvarchar(100),
    BListNo int,
    SendTime datetime,
    SendUser nvarchar(100),
    SendCount int,
    RoomNo varchar(50),
    Chain_No varchar(50)
);

CREATE TABLE TR_RoomChange_List (
    ListNo INTEGER PRIMARY KEY,
    TradeTime datetime,
    TradeMan nvarchar(100),
    Order_No varchar(50),
    CustomName nvarchar(100),
    OldRoomNo varchar(50),
    OldRoomPrice float,
    OldRoomType nvarchar(100),
    NewRoomNo varchar(50),
    NewRoomPrice float,
    NewRoomType nvarchar(100),
    Remarks nvarchar(1000),
    BListNo int,
    Chain_No varchar(50)
);

CREATE TABLE TR_RoomCreditPre_List (
    ListNo INTEGER PRIMARY KEY,
    CreditVal float,
    OrderNo varchar(50),
    StateFlag int,
    BListNo int,
    TypeID int,
    TradeTime datetime,
    TradeMan nvarchar(100),
    CreditNo varchar(50),
    Remarks nvarchar(1000),
    Chain_No varchar(50),
    RoomNo varchar(50),
    FinishVal float,
    CardNo varchar(50)
);

CREATE TABLE TR_RoomInvoice_List (
    ListNo INTEGER PRIMARY KEY,
    OrderNo varchar(50),
    Chain_No varchar(50),
    Inv_SumVal float,
    BListNo int,
    Inv_Name nvarchar(100),
    TradeMan nvarchar(100),
    RoomNo varchar(50),
    Inv_FactVal float,
    TradeTime datetime,
    Inv_RateVal float,
    ManName nvarchar(100),
    Inv_AddVal float,
    Inv_Type int,
    Inv_Rate float,
    Inv_No varchar(50),
    CheckInTime datetime,
    Remarks nvarchar(1000),
    CheckOutTime datetime
);

CREATE TABLE TR_RoomPrice_List (
    TradeMan nvarchar(100),
    TradeTime datetime,
    Old_Price float,
    New_Price float,
    Remarks nvarchar(1000),
    LongTime float,
    Order_No varchar(50),
    BListNo int,
    MinuteSum float,
    Room_No varchar(50),
    Chain_No varchar(50)
);

CREATE TABLE TR_Stock_Bill (
    Bill_No varchar(50),
    Chain_No varchar(50),
    TradeType int,
    CheckFlag int,
    TradeTime datetime,
    TradeMan nvarchar(100),
    BillDate datetime,
    StockName nvarchar(100),
    InCompNo varchar(50),
    InCompName nvarchar(100),
    ItemCount int,
    ItemValue float,
    OutDepartName nvarchar(100),
    OrderNo varchar(50),
    Remarks nvarchar(1000),
    OutTypeID int,
    CheckMan nvarchar(100),
    CheckTime datetime,
    InBuyer nvarchar(100),
    OutReciveMan nvarchar(100),
    Trade_Type int
);

CREATE TABLE TR_Stock_Bill_Item (
    ListNo INTEGER PRIMARY KEY,
    Bill_No varchar(50) REFERENCES TR_Stock_Bill (Bill_No) ON DELETE CASCADE,
    Item_No varchar(50),
    Item_Name nvarchar(100),
    Item_Type nvarchar(100),
    Item_Unite nvarchar(100),
    Item_Spell varchar(50),
    Item_CountIn float,
    Item_Price float,
    Item_ValueIn float,
    Item_CountOut int,
    Item_ValueOut float,
    Item_Spec nvarchar(100),
    TradeTime datetime,
    Remarks nvarchar(1000)
);

CREATE TABLE TR_Stock_Company (
    ListNo INTEGER PRIMARY KEY,
    Comp_Name nvarchar(100),
    Comp_No varchar(50),
    Chain_No varchar(50),
    Comp_Man nvarchar(100),
    Comp_TelNo varchar(50),
    Comp_FaxNo varchar(50),
    Comp_Address nvarchar(1000),
    Remarks nvarchar(1000),
    Comp_Spell varchar(50)
);

CREATE TABLE TR_Stock_Consumable_List (
    Chain_No varchar(50)
);

CREATE TABLE TR_StockPD (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50)
);

CREATE TABLE TR_StockPD_Item (
    BListNo int
);

CREATE TABLE TR_Strike_List (
    TradeTime datetime,
    TradeMan nvarchar(100),
    Remarks nvarchar(1000),
    Order_No varchar(50),
    DelFlag int
);

CREATE TABLE TR_Vouchers_Item (
    ListNo INTEGER PRIMARY KEY,
    Item_State int,
    UsedTime datetime,
    UsedMan nvarchar(100),
    Remarks nvarchar(1000),
    OrderNo varchar(50),
    Item_No varchar(50),
    Item_Type nvarchar(100),
    Item_Value float,
    Item_Days int,
    TradeTime datetime,
    TradeMan nvarchar(100),
    StartTime datetime,
    SendMan nvarchar(100),
    EndTime datetime,
    Chain_No varchar(50),
    Time1 datetime,
    Time2 datetime,
    Sub_No varchar(50)
);

CREATE TABLE TR_Vouchers_Type (
    ListNo INTEGER PRIMARY KEY,
    Item_Value float,
    Item_Days int,
    Chain_No varchar(50),
    Item_Type nvarchar(100),
    Time1 datetime,
    Remarks nvarchar(1000),
    Time2 datetime,
    IsWeb int
);

CREATE TABLE TR_WorkPC_List (
    ListNo INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    Chain_Name nvarchar(100),
    TradeTime datetime,
    PCSerialNo varchar(50),
    PCSerialCode varchar(50),
    LastInTime datetime,
    LastInIP varchar(50),
    LastInName nvarchar(100),
    LastOutTime datetime,
    Remarks nvarchar(1000)
);

CREATE TABLE Used_Record (
    List_No INTEGER PRIMARY KEY,
    Start_Time datetime,
    Chain_No varchar(50),
    User_Name nvarchar(100),
    Workstateip varchar(50),
    Workstatename nvarchar(100),
    Remarks nvarchar(1000),
    End_Time datetime
);

CREATE TABLE User_Group (
    Group_No INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    RoomRate1 float,
    RoomRate2 float,
    ReportDays int,
    CashCheckMax float,
    ReSitedDays int,
    Group_Name nvarchar(100),
    Chain_Name nvarchar(100),
    App_ID int
);

CREATE TABLE User_Group_Chain (
    ListNo INTEGER PRIMARY KEY,
    Group_No varchar(50),
    Chain_No varchar(50),
    Chain_Name nvarchar(100)
);

CREATE TABLE User_QuanXian (
    Use_Name nvarchar(100),
    Group_No varchar(50),
    LockTime datetime,
    Use_No varchar(50),
    User_Password varchar(50),
    CardRom varchar(50),
    Use_Check int
);

CREATE TABLE VIP_Config (
    ListNo INTEGER PRIMARY KEY,
    HotelRoomVerNo int,
    AutoUpdateAppID int,
    AutoUpdateWebUrl nvarchar(200),
    IsOwnerMode int
);

CREATE TABLE VIP_Consume_List (
    List_No INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    VIP_No varchar(50),
    Sub_No varchar(50),
    Trade_Date datetime,
    User_Name nvarchar(100),
    Take_Place nvarchar(100),
    Score_Item nvarchar(100),
    Score_Val float,
    Score_Cash float,
    Score_Other float,
    Integ_Val float,
    LiftSum_Val float,
    Remarks nvarchar(1000),
    OrderNo varchar(50),
    PayMent_Type nvarchar(100),
    PayFor_Val float,
    PayFree_Val float,
    PayOtherListNo int,
    PayUpListNo float,
    SalerMan nvarchar(100),
    CommissVal float,
    UserCommVal float
);

CREATE TABLE VIP_Ingegral_Item (
    InteItemName nvarchar(100),
    InteItemValue float,
    RoomType nvarchar(100),
    CheckDays int,
    Chain_No varchar(50)
);

CREATE TABLE VIP_Integral_List (
    List_No INTEGER PRIMARY KEY,
    Chain_No varchar(50),
    VIP_No varchar(50),
    User_Name nvarchar(100),
    Trade_Date datetime
);

CREATE TABLE VIP_Item (
    Sub_Name nvarchar(100),
    VIP_No varchar(50),
    Sub_No varchar(50),
    Sub_IDType nvarchar(100),
    Sub_IDNo varchar(50),
    Sub_TelNo varchar(50),
    Sub_State nvarchar(100),
    RegisterTime datetime,
    Sub_Borth datetime,
    Sub_Area nvarchar(100),
    Sub_Addres nvarchar(1000),
    Sub_Company nvarchar(100),
    Tack_Email nvarchar(100),
    SpellCode varchar(50),
    Card_Rom varchar(50),
    Sub_Sex varchar(50),
    LastTime datetime,
    Sub_Pswd varchar(50),
    Sub_National nvarchar(100),
    Sub_Nation nvarchar(100)
);

CREATE TABLE VIP_Main (
    VIP_Type nvarchar(100),
    VIP_LiftSum float,
    VIP_No varchar(50),
    VIP_UsedSum float,
    VIP_IntegVal float,
    Chain_No varchar(50),
    VIP_Name nvarchar(100),
    VIP_State nvarchar(100),
    SMS_Flag int
);

CREATE TABLE VIP_PayForCase (
    ListNo INTEGER PRIMARY KEY,
    CaseType nvarchar(100),
    CAPayVal float,
    CAFreeRate float,
    CBPayVal float,
    CBSubVal float,
    CBFreeVal float,
    CaseName nvarchar(100)
);

CREATE TABLE VIP_PayForCaseItem (
    ListNo INTEGER PRIMARY KEY,
    ItemPayVal float,
    ItemFreeVal float,
    Send_IntegVal float,
    Chain_No varchar(50),
    CListNo float
);

CREATE TABLE VIP_PayForCaseItemSub (
    SListNo int,
    Send_VoucherCount int,
    VTListNo int
);

CREATE TABLE VIP_Type (
    Type_Name nvarchar(100),
    PayForCase nvarchar(100)
);

CREATE TABLE VIP_Type_List (
    List_No INTEGER PRIMARY KEY,
    Modul_Name nvarchar(100),
    Type_Name nvarchar(100),
    Chain_No varchar(50),
    Modul_Type int,
    Modul_Price float,
    Modul_Rebate float,
    Modul_DelayRZTime int,
    Modul_DelayZDTime int,
    Modul_PriceTop float,
    Modul_RateType float,
    Modul_PriceZD float,
    WXPrice float,
    RateName nvarchar(100)
);

CREATE TABLE Web_SMS_Item (
    TradeTime datetime,
    SMS_State int,
    SMS_TelNo varchar(50),
    SMS_Text nvarchar(1000),
    SMS_SendTime datetime,
    Chain_No varchar(50),
    VIP_SubNo varchar(50),
    VIP_SubName nvarchar(100),
    Remarks nvarchar(1000),
    BillListNo varchar(50),
    SMS_Retry int,
    SMS_GRP nvarchar(100),
    SMS_AcconutNo varchar(50),
    SMS_Result nvarchar(100),
    SMS_IsGroup int,
    SMS_IsAuto int
);

CREATE TABLE Web_SMS_Modul (
    Item_Temp nvarchar(1000),
    EnabledFlag int,
    Item_Name nvarchar(100)
);

CREATE TABLE WX_Bill_Inform (
    Bill_No varchar(50),
    SendOutMan nvarchar(100),
    FinishTime datetime,
    PayForType nvarchar(100),
    Sub_No varchar(50),
    ReceiveMan nvarchar(100),
    BillState int,
    FinishMan nvarchar(100),
    PayForTime datetime,
    ItemCount int,
    SendOutTime datetime,
    ReceiveAddr nvarchar(100),
    ReceiveTel varchar(50),
    ItemValue float,
    DListNo int,
    TradeTime datetime
);

CREATE TABLE WX_Bill_Item (
    ListNo INTEGER PRIMARY KEY,
    Item_No varchar(50),
    Item_Name nvarchar(100),
    wxitemtype nvarchar(100),
    Item_Unite nvarchar(100),
    Item_Price float,
    Item_Count int,
    Remarks nvarchar(1000),
    Bill_No varchar(50)
);

CREATE TABLE WX_Bill_PayFor (
    PayForType nvarchar(100),
    PayForVal float,
    Bill_No varchar(50),
    TradeTime datetime
);

CREATE TABLE WX_Seckill_Item (
    ListNo INTEGER PRIMARY KEY,
    MListNo int,
    ItemNo varchar(50),
    ItemName nvarchar(100),
    ItemUnite nvarchar(100),
    wximage nvarchar(1000),
    wxitemtype nvarchar(100),
    ItemCount float,
    ItemPrice float,
    NowCount float
);

CREATE TABLE WX_Seckill_Main (
    ListNo INTEGER PRIMARY KEY,
    TradeTime datetime,
    TitleText nvarchar(1000),
    EndTime datetime,
    StartTime datetime,
    StateID int
);

-- Cascades: a stock bill's lines and a transfer bill's lines go with their header (frmStockBill
-- and frmStockMoveBill delete the header only), a central-supply type's items with the type
-- (frmCGSItemList): the REFERENCES ... ON DELETE CASCADE of the lines' and items' columns, whose
-- headers' bill numbers are keys.
CREATE UNIQUE INDEX UX_TR_Stock_Bill_Bill_No ON TR_Stock_Bill (Bill_No);
CREATE UNIQUE INDEX UX_TR_MoveTo_Bill_Bill_No ON TR_MoveTo_Bill (Bill_No);

-- ---------------------------------------------------------------------------------------
-- Rows of a new installation: what the login (frmLogin RefreshChain / RefreshUser /
-- JudgeByUser) needs, and the administrator group's rights.

-- The hotel (branch 001); frmLogin lists it from Chain_Infor.
INSERT INTO Chain_Infor (Chain_No, Chain_Name, NoShowUser) VALUES ('001', '本店', 0);

-- The system's one version row (frmSysVerNo and GetSystemVerNoAndUpdateURL read and update ListNo 1).
INSERT INTO VIP_Config (ListNo, HotelRoomVerNo, AutoUpdateAppID, AutoUpdateWebUrl, IsOwnerMode) VALUES (1, 0, 0, '', 0);

-- the kinds of basic code that the program names (frmBasicType lists them; their codes are entered there)
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('客源类型', '01', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('付款方式', '02', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('仓库名称', '03', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('配送营业班次', '04', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('房价代码', '05', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('项目单位', '06', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('营销员', '07', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('工程维护类型', '08', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('会议室类型', '09', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('仓库领用部门', '10', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('预订方式', '11', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('配送员', '12', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('证件类型', '13', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('换房原因', '14', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('微信商城类型', '15', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('客房属性', '16', 0);
INSERT INTO TR_Basic_Type (Item_Type, Order_No, TypeID) VALUES ('仓库领用人', '17', 0);

-- One member type (the chain's member system defines them; no form of the program adds one): the
-- new-card dialog (frmVIPNewEdit) offers the listed types, and the member lookups
-- (TR_GetVIPTypeOfChain) find the cards of listed types only.
INSERT INTO VIP_Type (Type_Name, PayForCase) VALUES ('普通卡', '');

-- The administrator group, its branch, and its user.
INSERT INTO User_Group (Group_No, Group_Name, App_ID, Chain_No, Chain_Name, RoomRate1, RoomRate2, ReportDays, CashCheckMax, ReSitedDays)
    VALUES (1, '系统管理员', 0, '001', '本店', 100, 100, 5, 0, 0);
INSERT INTO User_Group_Chain (ListNo, Group_No, Chain_No, Chain_Name) VALUES (1, 1, '001', '本店');
-- User admin; the password is admin. User_Password holds mdlPublic.CipherString("admin"),
-- computed by running that function of the program.
INSERT INTO User_QuanXian (Use_No, Use_Name, Group_No, Use_Check, User_Password, CardRom) VALUES ('admin', 'admin', 1, 0, 'imwtz', '');

-- The group's rights: one Sys_Menu_List and one Sys_Group_Quanxian row (Use_Flag 1) for each
-- module name that the program asks GetUserLimits for.

INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar30', 0, 1);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar99', 0, 2);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar138', 0, 3);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar139', 0, 4);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar324', 0, 5);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar325', 0, 6);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar326', 0, 7);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar329', 0, 8);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar330', 0, 9);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar332', 0, 10);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar336', 0, 11);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar337', 0, 12);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar338', 0, 13);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar339', 0, 14);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar340', 0, 15);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar341', 0, 16);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar342', 0, 17);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar343', 0, 18);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar344', 0, 19);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar345', 0, 20);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar346', 0, 21);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar347', 0, 22);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar348', 0, 23);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar349', 0, 24);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar350', 0, 25);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar351', 0, 26);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar352', 0, 27);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar353', 0, 28);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar355', 0, 29);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar356', 0, 30);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar357', 0, 31);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar358', 0, 32);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar360', 0, 33);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar361', 0, 34);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar362', 0, 35);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar363', 0, 36);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar364', 0, 37);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar365', 0, 38);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar366', 0, 39);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar367', 0, 40);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar369', 0, 41);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar370', 0, 42);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar371', 0, 43);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar372', 0, 44);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar373', 0, 45);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar374', 0, 46);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar375', 0, 47);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar376', 0, 48);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar377', 0, 49);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar378', 0, 50);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar379', 0, 51);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar380', 0, 52);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar384', 0, 53);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar387', 0, 54);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar388', 0, 55);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar389', 0, 56);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar391', 0, 57);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar392', 0, 58);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar395', 0, 59);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar396', 0, 60);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar398', 0, 61);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar399', 0, 62);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar400', 0, 63);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar405', 0, 64);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar407', 0, 65);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar409', 0, 66);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar410', 0, 67);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar411', 0, 68);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar412', 0, 69);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar413', 0, 70);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar421', 0, 71);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar424', 0, 72);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar425', 0, 73);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar426', 0, 74);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar427', 0, 75);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar428', 0, 76);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar429', 0, 77);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar430', 0, 78);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar431', 0, 79);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar432', 0, 80);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar433', 0, 81);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar434', 0, 82);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar435', 0, 83);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar451', 0, 84);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar453', 0, 85);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar454', 0, 86);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar455', 0, 87);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar456', 0, 88);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar460', 0, 89);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar462', 0, 90);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar464', 0, 91);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar465', 0, 92);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar466', 0, 93);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar467', 0, 94);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar469', 0, 95);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar470', 0, 96);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar477', 0, 97);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar480', 0, 98);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar494', 0, 99);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar496', 0, 100);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar497', 0, 101);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar502', 0, 102);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar503', 0, 103);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar504', 0, 104);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar505', 0, 105);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar506', 0, 106);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar507', 0, 107);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar508', 0, 108);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar509', 0, 109);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar511', 0, 110);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar513', 0, 111);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar514', 0, 112);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar515', 0, 113);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar516', 0, 114);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar518', 0, 115);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar519', 0, 116);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar520', 0, 117);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar521', 0, 118);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar523', 0, 119);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar524', 0, 120);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar525', 0, 121);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar531', 0, 122);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar532', 0, 123);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar534', 0, 124);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar535', 0, 125);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar536', 0, 126);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar537', 0, 127);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar539', 0, 128);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar540', 0, 129);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar541', 0, 130);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar549', 0, 131);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar551', 0, 132);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar552', 0, 133);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar553', 0, 134);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar554', 0, 135);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar558', 0, 136);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar566', 0, 137);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar567', 0, 138);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar568', 0, 139);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar569', 0, 140);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar570', 0, 141);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar571', 0, 142);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar572', 0, 143);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar573', 0, 144);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar574', 0, 145);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar577', 0, 146);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar585', 0, 147);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar587', 0, 148);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar588', 0, 149);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar589', 0, 150);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar591', 0, 151);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar592', 0, 152);
INSERT INTO Sys_Menu_List (Parent_Modul, Modul_Name, App_TypeID, Order_List) VALUES (NULL, 'men_bar593', 0, 153);

INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar30', 'men_bar30', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar99', 'men_bar99', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar138', 'men_bar138', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar139', 'men_bar139', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar324', 'men_bar324', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar325', 'men_bar325', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar326', 'men_bar326', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar329', 'men_bar329', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar330', 'men_bar330', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar332', 'men_bar332', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar336', 'men_bar336', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar337', 'men_bar337', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar338', 'men_bar338', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar339', 'men_bar339', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar340', 'men_bar340', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar341', 'men_bar341', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar342', 'men_bar342', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar343', 'men_bar343', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar344', 'men_bar344', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar345', 'men_bar345', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar346', 'men_bar346', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar347', 'men_bar347', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar348', 'men_bar348', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar349', 'men_bar349', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar350', 'men_bar350', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar351', 'men_bar351', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar352', 'men_bar352', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar353', 'men_bar353', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar355', 'men_bar355', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar356', 'men_bar356', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar357', 'men_bar357', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar358', 'men_bar358', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar360', 'men_bar360', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar361', 'men_bar361', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar362', 'men_bar362', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar363', 'men_bar363', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar364', 'men_bar364', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar365', 'men_bar365', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar366', 'men_bar366', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar367', 'men_bar367', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar369', 'men_bar369', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar370', 'men_bar370', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar371', 'men_bar371', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar372', 'men_bar372', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar373', 'men_bar373', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar374', 'men_bar374', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar375', 'men_bar375', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar376', 'men_bar376', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar377', 'men_bar377', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar378', 'men_bar378', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar379', 'men_bar379', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar380', 'men_bar380', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar384', 'men_bar384', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar387', 'men_bar387', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar388', 'men_bar388', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar389', 'men_bar389', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar391', 'men_bar391', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar392', 'men_bar392', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar395', 'men_bar395', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar396', 'men_bar396', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar398', 'men_bar398', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar399', 'men_bar399', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar400', 'men_bar400', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar405', 'men_bar405', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar407', 'men_bar407', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar409', 'men_bar409', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar410', 'men_bar410', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar411', 'men_bar411', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar412', 'men_bar412', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar413', 'men_bar413', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar421', 'men_bar421', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar424', 'men_bar424', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar425', 'men_bar425', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar426', 'men_bar426', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar427', 'men_bar427', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar428', 'men_bar428', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar429', 'men_bar429', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar430', 'men_bar430', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar431', 'men_bar431', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar432', 'men_bar432', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar433', 'men_bar433', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar434', 'men_bar434', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar435', 'men_bar435', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar451', 'men_bar451', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar453', 'men_bar453', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar454', 'men_bar454', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar455', 'men_bar455', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar456', 'men_bar456', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar460', 'men_bar460', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar462', 'men_bar462', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar464', 'men_bar464', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar465', 'men_bar465', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar466', 'men_bar466', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar467', 'men_bar467', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar469', 'men_bar469', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar470', 'men_bar470', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar477', 'men_bar477', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar480', 'men_bar480', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar494', 'men_bar494', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar496', 'men_bar496', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar497', 'men_bar497', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar502', 'men_bar502', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar503', 'men_bar503', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar504', 'men_bar504', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar505', 'men_bar505', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar506', 'men_bar506', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar507', 'men_bar507', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar508', 'men_bar508', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar509', 'men_bar509', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar511', 'men_bar511', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar513', 'men_bar513', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar514', 'men_bar514', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar515', 'men_bar515', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar516', 'men_bar516', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar518', 'men_bar518', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar519', 'men_bar519', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar520', 'men_bar520', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar521', 'men_bar521', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar523', 'men_bar523', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar524', 'men_bar524', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar525', 'men_bar525', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar531', 'men_bar531', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar532', 'men_bar532', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar534', 'men_bar534', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar535', 'men_bar535', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar536', 'men_bar536', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar537', 'men_bar537', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar539', 'men_bar539', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar540', 'men_bar540', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar541', 'men_bar541', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar549', 'men_bar549', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar551', 'men_bar551', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar552', 'men_bar552', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar553', 'men_bar553', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar554', 'men_bar554', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar558', 'men_bar558', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar566', 'men_bar566', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar567', 'men_bar567', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar568', 'men_bar568', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar569', 'men_bar569', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar570', 'men_bar570', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar571', 'men_bar571', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar572', 'men_bar572', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar573', 'men_bar573', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar574', 'men_bar574', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar577', 'men_bar577', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar585', 'men_bar585', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar587', 'men_bar587', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar588', 'men_bar588', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar589', 'men_bar589', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar591', 'men_bar591', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar592', 'men_bar592', 1);
INSERT INTO Sys_Group_Quanxian (Group_No, Modul_Name, Modul_Caption, Use_Flag) VALUES (1, 'men_bar593', 'men_bar593', 1);

-- The room states and their board colours (ARGB as text): frmConfig only changes these rows.
INSERT INTO TR_Room_State (ListNo, State_Name, State_Color, Remarks, TextColor) VALUES (1, '空房', '-7278960', '', '-16777216');
INSERT INTO TR_Room_State (ListNo, State_Name, State_Color, Remarks, TextColor) VALUES (2, '预订房', '-10496', '', '-16777216');
INSERT INTO TR_Room_State (ListNo, State_Name, State_Color, Remarks, TextColor) VALUES (3, '在住房', '-2354116', '', '-1');
INSERT INTO TR_Room_State (ListNo, State_Name, State_Color, Remarks, TextColor) VALUES (4, '钟点房', '-29696', '', '-16777216');
INSERT INTO TR_Room_State (ListNo, State_Name, State_Color, Remarks, TextColor) VALUES (5, '退客房', '-6270419', '', '-1');
INSERT INTO TR_Room_State (ListNo, State_Name, State_Color, Remarks, TextColor) VALUES (6, '维修房', '-9868951', '', '-1');
INSERT INTO TR_Room_State (ListNo, State_Name, State_Color, Remarks, TextColor) VALUES (7, '免费房', '-7876885', '', '-16777216');
INSERT INTO TR_Room_State (ListNo, State_Name, State_Color, Remarks, TextColor) VALUES (8, '锁房', '-8388480', '', '-1');
INSERT INTO TR_Room_State (ListNo, State_Name, State_Color, Remarks, TextColor) VALUES (9, '长包房', '-12490271', '', '-1');
