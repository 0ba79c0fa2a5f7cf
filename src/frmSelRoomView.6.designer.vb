Partial Class frmSelRoomView
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents RoomSuit153 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit154 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit155 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit156 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit157 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit158 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit159 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit160 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit161 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit162 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit163 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit164 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit165 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit166 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit167 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit168 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit169 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit170 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit171 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit172 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit173 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit174 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit175 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit176 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit177 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit178 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit179 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit180 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit181 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit182 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit183 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit184 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit185 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit186 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit187 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit188 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit189 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit190 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit191 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit192 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit193 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit194 As TRoomView.RoomSuit
    Friend WithEvents RoomSuit195 As TRoomView.RoomSuit

End Class
