Public Class WindowTests
    <Fact>
    Public Sub TheViewsResizeTheWindowAndTheBoardListsGrowOnMouseOver()
        Play(Sub(host)
                 host.MI_ViewBasic.PerformClick()
                 Assert.Equal(host.GB_BasicSize.Size, host.ClientSize)
                 Assert.False(host.StatusBar1.Visible)
                 host.MI_GamePoints.PerformClick()
                 Assert.Equal(host.GB_NormalSize.Size, host.ClientSize)
                 host.MI_NameCaller.PerformClick()
                 Assert.Equal(host.GB_SuperSize.Size, host.ClientSize)
                 Assert.Contains("NameCaller View = True", File.ReadAllLines("GetAClueHost.hsf"))
                 Dim raise = Sub(name As String, lv As ListView) GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lv, {EventArgs.Empty})
                 Cursor.Position = host.ListView2.PointToScreen(New Drawing.Point(10, 40))
                 raise("OnMouseEnter", host.ListView2)
                 Assert.Equal(host.ClueSize2.Size, host.ListView2.Size)
                 raise("OnMouseLeave", host.ListView2)
                 Assert.Equal(host.ClueSize2.Size, host.ListView2.Size)
                 Cursor.Position = host.ListView2.PointToScreen(New Drawing.Point(10, host.ListView2.Height + 20))
                 raise("OnMouseLeave", host.ListView2)
                 Assert.Equal(host.ClueSize1.Size, host.ListView2.Size)
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndExitAsksFirst()
        Play(Sub(host)
                 host.MI_About.PerformClick()
                 Dim about As About = Application.OpenForms.OfType(Of About)().Single()
                 Assert.False(host.Enabled)
                 Assert.Contains(Form1.version_no, about.Label_Credit.Text)
                 Assert.Contains(Form1.LastUpdated, about.Label_Credit.Text)
                 about.Button_OK.PerformClick()
                 Assert.True(host.Enabled)
                 Assert.Equal({"Are you sure you want to Exit ?"}, Answering(Sub() host.MI_exit.PerformClick(), DialogResult.No))
                 Assert.True(host.Visible)
             End Sub)
    End Sub
End Class
