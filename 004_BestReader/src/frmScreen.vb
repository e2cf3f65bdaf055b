''' <summary>
''' 自动阅读时铺满屏幕的背景（颜色由调用方设置），frmScreenRead 显示在它上面。
''' </summary>
Public Class frmScreen

End Class
