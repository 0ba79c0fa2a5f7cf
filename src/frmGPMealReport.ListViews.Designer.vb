Partial Class frmGPMealReport
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents ListView2 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView3 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView4 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView5 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView7 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView8 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView9 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView10 As HotelRoomT6.ListViewDoubleBuffered
End Class
