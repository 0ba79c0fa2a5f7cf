Partial Class frmSelRoomView
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents RoomSuit153 As RoomSuit
    Friend WithEvents RoomSuit154 As RoomSuit
    Friend WithEvents RoomSuit155 As RoomSuit
    Friend WithEvents RoomSuit156 As RoomSuit
    Friend WithEvents RoomSuit157 As RoomSuit
    Friend WithEvents RoomSuit158 As RoomSuit
    Friend WithEvents RoomSuit159 As RoomSuit
    Friend WithEvents RoomSuit160 As RoomSuit
    Friend WithEvents RoomSuit161 As RoomSuit
    Friend WithEvents RoomSuit162 As RoomSuit
    Friend WithEvents RoomSuit163 As RoomSuit
    Friend WithEvents RoomSuit164 As RoomSuit
    Friend WithEvents RoomSuit165 As RoomSuit
    Friend WithEvents RoomSuit166 As RoomSuit
    Friend WithEvents RoomSuit167 As RoomSuit
    Friend WithEvents RoomSuit168 As RoomSuit
    Friend WithEvents RoomSuit169 As RoomSuit
    Friend WithEvents RoomSuit170 As RoomSuit
    Friend WithEvents RoomSuit171 As RoomSuit
    Friend WithEvents RoomSuit172 As RoomSuit
    Friend WithEvents RoomSuit173 As RoomSuit
    Friend WithEvents RoomSuit174 As RoomSuit
    Friend WithEvents RoomSuit175 As RoomSuit
    Friend WithEvents RoomSuit176 As RoomSuit
    Friend WithEvents RoomSuit177 As RoomSuit
    Friend WithEvents RoomSuit178 As RoomSuit
    Friend WithEvents RoomSuit179 As RoomSuit
    Friend WithEvents RoomSuit180 As RoomSuit
    Friend WithEvents RoomSuit181 As RoomSuit
    Friend WithEvents RoomSuit182 As RoomSuit
    Friend WithEvents RoomSuit183 As RoomSuit
    Friend WithEvents RoomSuit184 As RoomSuit
    Friend WithEvents RoomSuit185 As RoomSuit
    Friend WithEvents RoomSuit186 As RoomSuit
    Friend WithEvents RoomSuit187 As RoomSuit
    Friend WithEvents RoomSuit188 As RoomSuit
    Friend WithEvents RoomSuit189 As RoomSuit
    Friend WithEvents RoomSuit190 As RoomSuit
    Friend WithEvents RoomSuit191 As RoomSuit
    Friend WithEvents RoomSuit192 As RoomSuit
    Friend WithEvents RoomSuit193 As RoomSuit
    Friend WithEvents RoomSuit194 As RoomSuit
    Friend WithEvents RoomSuit195 As RoomSuit

End Class
