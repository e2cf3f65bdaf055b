Public Class frmStartNew
    ''' <summary>
    ''' The lists fetch their first page once their own Load has wired up their workers.
    ''' </summary>
    Private Sub frmStartNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        BookSearch1.NewfrmStartNew = Me
        QiDianNew1.mFrmStart = Me
        Sina1.mFrmStart = Me
        Sohu1.mFrmStart = Me
        BaiduBook1.mFrmStart = Me
        DaQiImage1.mFrmStart = Me
        MyDesk1.mfrmStartNew = Me
        QiDianNew1.startRunBGSearch()
        Sina1.startRunBGSearch()
        Sohu1.startRunBGSearch()
        BaiduBook1.startRunBGSearch()
        DaQiImage1.startRunBGSearch()
        TianyaList1.startRunBGSearch()
    End Sub
End Class
