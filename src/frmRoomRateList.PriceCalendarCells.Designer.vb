Partial Public Class frmRoomRateList
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents RateItem17 As HotelRoomT6.RateItem
    Friend WithEvents RateItem18 As HotelRoomT6.RateItem
    Friend WithEvents RateItem19 As HotelRoomT6.RateItem
    Friend WithEvents RateItem20 As HotelRoomT6.RateItem
    Friend WithEvents RateItem21 As HotelRoomT6.RateItem
    Friend WithEvents RateItem8 As HotelRoomT6.RateItem
    Friend WithEvents RateItem9 As HotelRoomT6.RateItem
    Friend WithEvents RateItem10 As HotelRoomT6.RateItem
    Friend WithEvents RateItem11 As HotelRoomT6.RateItem
    Friend WithEvents RateItem12 As HotelRoomT6.RateItem
    Friend WithEvents RateItem13 As HotelRoomT6.RateItem
    Friend WithEvents RateItem14 As HotelRoomT6.RateItem
    Friend WithEvents RateItem7 As HotelRoomT6.RateItem
    Friend WithEvents RateItem6 As HotelRoomT6.RateItem
    Friend WithEvents RateItem5 As HotelRoomT6.RateItem
    Friend WithEvents RateItem4 As HotelRoomT6.RateItem
    Friend WithEvents RateItem3 As HotelRoomT6.RateItem
    Friend WithEvents RateItem2 As HotelRoomT6.RateItem
    Friend WithEvents RateItem43 As HotelRoomT6.RateItem
    Friend WithEvents RateItem44 As HotelRoomT6.RateItem
    Friend WithEvents RateItem45 As HotelRoomT6.RateItem
    Friend WithEvents RateItem46 As HotelRoomT6.RateItem
    Friend WithEvents RateItem47 As HotelRoomT6.RateItem
    Friend WithEvents RateItem48 As HotelRoomT6.RateItem
    Friend WithEvents RateItem49 As HotelRoomT6.RateItem
    Friend WithEvents RateItem50 As HotelRoomT6.RateItem
    Friend WithEvents RateItem51 As HotelRoomT6.RateItem
    Friend WithEvents RateItem52 As HotelRoomT6.RateItem
    Friend WithEvents RateItem53 As HotelRoomT6.RateItem
    Friend WithEvents RateItem54 As HotelRoomT6.RateItem
    Friend WithEvents RateItem55 As HotelRoomT6.RateItem
    Friend WithEvents RateItem56 As HotelRoomT6.RateItem
    Friend WithEvents RateItem57 As HotelRoomT6.RateItem
    Friend WithEvents RateItem58 As HotelRoomT6.RateItem
    Friend WithEvents RateItem59 As HotelRoomT6.RateItem
    Friend WithEvents RateItem60 As HotelRoomT6.RateItem
    Friend WithEvents RateItem61 As HotelRoomT6.RateItem
    Friend WithEvents RateItem62 As HotelRoomT6.RateItem
    Friend WithEvents RateItem63 As HotelRoomT6.RateItem
    Friend WithEvents RateItem64 As HotelRoomT6.RateItem
    Friend WithEvents RateItem65 As HotelRoomT6.RateItem
    Friend WithEvents RateItem66 As HotelRoomT6.RateItem
    Friend WithEvents RateItem67 As HotelRoomT6.RateItem
    Friend WithEvents RateItem68 As HotelRoomT6.RateItem
End Class
