''' <summary>
''' 天涯版块帖子列表：TianyaList 设置 TianYaChap1.mSearchUrl 后显示，TianYaChap1 由自己的 Timer1 开始抓取。
''' </summary>
Public Class frmTianYa

End Class
