Imports AxSocketMasterOCX
Imports MSCommLib
Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _mnudatashow_30 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnudatashow_32 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnupoh__1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnupoh__2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnupoh__3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnudatashow_33 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBar15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnubart As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnufondodprac As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnufondneodprac As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnufondnaviac As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuzmeny As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnudata As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuCom_100 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnunastserver As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSPort As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBar4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnunayovfirmy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnunast As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGroup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuUdaje As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDovodOchodu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDisplej As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAlarm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFirmName As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnusheslom As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLastfile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuzobrazovat As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnudoplnpootvoreni As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuZviacerych As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTouch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAutom As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrenos_odpr_casu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOnLine As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOffline As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOnLineOkno As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuslov As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnucesky As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuJazyk As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuheslo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuzmenitheslo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnunazvycit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuexportpam As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuOptions_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpmain As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
