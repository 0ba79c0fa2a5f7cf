Partial Class frmSelRoomView
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents RoomSuit43 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit44 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit45 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit46 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit47 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit48 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit49 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit50 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit51 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit52 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit53 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit54 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit55 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit56 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit57 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit58 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit59 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit60 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit61 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit62 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit63 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit64 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit65 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit66 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit67 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit68 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit69 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit70 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit71 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit72 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit73 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit74 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit75 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit76 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit77 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit78 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit79 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit80 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit81 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit82 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit83 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit84 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit85 As HotelRoomT6.RoomSuit
End Class
