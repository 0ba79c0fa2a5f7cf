Partial Class frmSelRoomView
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents RoomSuit86 As RoomSuit
    Friend WithEvents RoomSuit87 As RoomSuit
    Friend WithEvents RoomSuit88 As RoomSuit
    Friend WithEvents RoomSuit89 As RoomSuit
    Friend WithEvents RoomSuit90 As RoomSuit
    Friend WithEvents RoomSuit91 As RoomSuit
    Friend WithEvents RoomSuit92 As RoomSuit
    Friend WithEvents RoomSuit93 As RoomSuit
    Friend WithEvents RoomSuit94 As RoomSuit
    Friend WithEvents RoomSuit95 As RoomSuit
    Friend WithEvents RoomSuit96 As RoomSuit
    Friend WithEvents RoomSuit97 As RoomSuit
    Friend WithEvents RoomSuit98 As RoomSuit
    Friend WithEvents RoomSuit99 As RoomSuit
    Friend WithEvents RoomSuit100 As RoomSuit
    Friend WithEvents RoomSuit101 As RoomSuit
    Friend WithEvents RoomSuit102 As RoomSuit
    Friend WithEvents RoomSuit103 As RoomSuit
    Friend WithEvents RoomSuit104 As RoomSuit
    Friend WithEvents RoomSuit105 As RoomSuit
    Friend WithEvents RoomSuit106 As RoomSuit
    Friend WithEvents RoomSuit107 As RoomSuit
    Friend WithEvents RoomSuit108 As RoomSuit
    Friend WithEvents RoomSuit109 As RoomSuit
    Friend WithEvents RoomSuit110 As RoomSuit
    Friend WithEvents RoomSuit111 As RoomSuit
    Friend WithEvents RoomSuit112 As RoomSuit
    Friend WithEvents RoomSuit113 As RoomSuit
    Friend WithEvents RoomSuit114 As RoomSuit
    Friend WithEvents RoomSuit115 As RoomSuit
    Friend WithEvents RoomSuit116 As RoomSuit
    Friend WithEvents RoomSuit117 As RoomSuit
    Friend WithEvents RoomSuit118 As RoomSuit
    Friend WithEvents RoomSuit119 As RoomSuit
    Friend WithEvents RoomSuit120 As RoomSuit
    Friend WithEvents RoomSuit121 As RoomSuit
    Friend WithEvents RoomSuit122 As RoomSuit
    Friend WithEvents RoomSuit123 As RoomSuit
    Friend WithEvents RoomSuit124 As RoomSuit
    Friend WithEvents RoomSuit125 As RoomSuit
    Friend WithEvents RoomSuit126 As RoomSuit
    Friend WithEvents RoomSuit127 As RoomSuit
    Friend WithEvents RoomSuit128 As RoomSuit
End Class
