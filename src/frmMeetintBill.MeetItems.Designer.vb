Partial Class frmMeetintBill
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents MeetItem17 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem18 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem19 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem20 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem21 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem14 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem11 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem12 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem13 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem10 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem9 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem8 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem7 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem6 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem5 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem4 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem3 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem2 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem22 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem23 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem24 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem25 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem26 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem27 As HotelRoomT6.MeetItem
End Class
