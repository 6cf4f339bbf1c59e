
''' <summary>
''' Jobs of the eBOOK forms of part 005 (eBOOK/Forms) that run without a database, one short test a job,
''' each under Xvfb through the form's own code.
''' </summary>
Public Class BookFormsTests

    ' The forms stand in 005 as Friend classes, so they are made and driven by name.
    Private Shared Function NewForm(name As String) As Object
        Return Activator.CreateInstance(GetType(eBook.Forms.xEBA230020).Assembly.GetType("LORVAVEX.MINETRA.WinForms.eBOOK.Forms." & name, True))
    End Function

    Private Shared Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    ' Job 82 (dashboard viewer): a dashboard with a reload interval loads its data again when the timer runs out.
    <Fact>
    Public Sub DashboardViewer_ReloadsItsDataWhenTheTimerRunsOut()
        Using f As Form = NewForm("xEBD460010")
            CObj(f).DashboardInfo = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_DashboardInfo() With {
                .ReloadInterval = 1, .XMLContent = "<RootElement/>", .XMLName = "BookFormsTests.xml"}
            Dim loads As Integer = 0
            AddHandler Find(Of DevExpress.DashboardWin.DashboardViewer)(f, "DashboardViewer1").DashboardLoaded, Sub(s, e) loads += 1
            CObj(f).LoadData()
            Assert.Equal(1, loads)
            Assert.True(CObj(f).ReloadDataTimer.Enabled)
            Dim until As Date = Date.Now.AddSeconds(5)
            While loads < 2 AndAlso Date.Now < until
                Application.DoEvents()
                Thread.Sleep(20)
            End While
            Assert.Equal(2, loads)
        End Using
    End Sub

End Class
