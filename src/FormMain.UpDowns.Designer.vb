Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents _UD_H1 As OzUD.OzUD
    Friend WithEvents _UD_H2 As OzUD.OzUD
    Friend WithEvents _UD_InDia1 As OzUD.OzUD
    Friend WithEvents _UD_InDia2 As OzUD.OzUD
    Friend WithEvents _UD_LocX1 As OzUD.OzUD
    Friend WithEvents _UD_LocX2 As OzUD.OzUD
    Friend WithEvents _UD_LocX3 As OzUD.OzUD
    Friend WithEvents _UD_LocY1 As OzUD.OzUD
    Friend WithEvents _UD_LocY2 As OzUD.OzUD
    Friend WithEvents _UD_LocY3 As OzUD.OzUD
    Friend WithEvents _UD_Opa3 As OzUD.OzUD
    Friend WithEvents _UD_OutH As OzUD.OzUD
    Friend WithEvents _UD_OutW As OzUD.OzUD
    Friend WithEvents _UD_RotClip1 As OzUD.OzUD
    Friend WithEvents _UD_RotClip2 As OzUD.OzUD
    Friend WithEvents _UD_RotDeg1 As OzUD.OzUD
    Friend WithEvents _UD_RotDeg2 As OzUD.OzUD
    Friend WithEvents _UD_RotDeg3 As OzUD.OzUD
    Friend WithEvents _UD_Opa1 As OzUD.OzUD
    Friend WithEvents _UD_Opa2 As OzUD.OzUD
    Friend WithEvents _UD_W1 As OzUD.OzUD
    Friend WithEvents _UD_W2 As OzUD.OzUD
    Friend WithEvents _UD_WrtQty As OzUD.OzUD
    Friend WithEvents _UD_X1 As OzUD.OzUD
    Friend WithEvents _UD_X2 As OzUD.OzUD
    Friend WithEvents _UD_Y1 As OzUD.OzUD
    Friend WithEvents _UD_Y2 As OzUD.OzUD
    Friend WithEvents _UD_Zoom1 As OzUD.OzUD
    Friend WithEvents _UD_Zoom2 As OzUD.OzUD
    Friend WithEvents _Tim_Pnt As Timer
    Friend WithEvents _B_Aply As Button
    Friend WithEvents _UD_Zoom3 As OzUD.OzUD
End Class
