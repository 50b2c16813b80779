''' <summary>
''' Writes two site files whose ORD order reverses their id order, plus a parameters file, before
''' MAIN opens. It then checks that the sites are listed by ORD with the first one selected, and
''' that depth 70 and an unchecked KindSeek are restored.
''' </summary>
Public Class StartTests
    <Fact>
    Sub MainListsSitesInOrdOrderAndRestoresParameters()
        Run(Sub()
                WriteRow("SSDX/Sights/file_0.ini", "ID", "0", "NAME", "second.example", "ORD", "1")
                WriteRow("SSDX/Sights/file_1.ini", "ID", "1", "NAME", "first.example", "ORD", "0")
                WriteRow("SSDX/parameters.ini", "DepthOfSearch", "70", "KindSeek", "Unchecked")
                Dim main = OpenMain()
                Assert.Equal({"first.example", "second.example"}, main.SightsListInterface.Items.Cast(Of String)())
                Assert.Equal(0, main.SightsListInterface.SelectedIndex)
                Assert.Equal(70D, main.DepthOfSearch.Value)
                Assert.False(main.KindSeek.Checked)
            End Sub)
    End Sub
End Class
