Partial Class frmSelRoomView
    Inherits DevComponents.DotNetBar.OfficeForm

#Region " Windows Form Designer generated code "

    Friend WithEvents RoomView As System.Windows.Forms.Panel
    Friend WithEvents RoomSuit1 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit2 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit3 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit4 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit5 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit6 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit7 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit8 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit9 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit10 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit11 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit12 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit13 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit14 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit15 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit16 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit17 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit18 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit19 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit20 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit21 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit22 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit23 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit24 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit25 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit26 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit27 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit28 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit29 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit30 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit31 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit32 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit33 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit34 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit35 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit36 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit37 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit38 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit39 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit40 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit41 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit42 As HotelRoomT6.RoomSuit
#End Region

End Class
