''' <summary>One test for each job of the program, driven through its windows.</summary>
Public Class JobTests
    Private f As WebTV

    <SetUp> Sub StartProgram()
        Reset()
        f = Start()
    End Sub

    <TearDown> Sub QuitProgram()
        Quit(f)
    End Sub

    <Test> Sub StartFillsTabsFromExampleList()
        Assert.AreEqual({"News", "Shows", "Live", "Kids", "Sport", "Setup"}, f.tbControl.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.AreEqual(3, f.lvTVTab1.Items.Count)
        Assert.AreEqual("Le Journal" & vbCr & "Today", f.lvTVTab1.Items(0).Text)
        ' a live channel has no date, so its type shows under the name
        Assert.AreEqual("Info Direct" & vbCr & "Information", f.lvTVTab3.Items(0).Text)
    End Sub
End Class
