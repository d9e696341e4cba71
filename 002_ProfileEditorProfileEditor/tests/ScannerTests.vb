Public Class ScannerTests

    ''' <summary>
    ''' A folder laid out like the scanner's card (BCDx36HP\profile.cfg) stands in for the drive.
    ''' </summary>
    <Fact>
    Public Sub WriteThenReadCopiesProfileAndDiscoveryBothWays()
        Using e As New Editor("BCD436HP")
            ' Load picks the card's root folder from the model the editor started with.
            GetType(FrmProfileEditor).GetField("sdRoot", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(e.Form, "BCDx36HP")
            Dim Card As String = e.Folder & "card"
            Directory.CreateDirectory(Card & "\BCDx36HP")
            Main.DisList.Add("ConvDiscovery" & vbTab & vbTab & "Session_1")
            Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
            e.Run("ScannerWrite", Card)
            Dim Written As String = File.ReadAllText(Card & "\BCDx36HP\profile.cfg")
            Assert.StartsWith("TargetModel" & vbTab & "BCDx36HP", Written)
            Assert.Contains(e.Line("GlobalSetting"), Written)
            Assert.Contains("Session_1", File.ReadAllText(Card & "\BCDx36HP\discvery.cfg"))

            File.WriteAllText(Card & "\BCDx36HP\profile.cfg", Written.Replace("OwnerInfo" & vbTab, "OwnerInfo" & vbTab & "Card Owner"))
            File.WriteAllText(Card & "\BCDx36HP\discvery.cfg", "ConvDiscovery" & vbTab & vbTab & "Session_9")
            Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
            e.Run("ScannerRead", Card)
            Assert.Equal("Card Owner", e.Form.Owners1_TextBox.Text)
            Assert.Equal({"ConvDiscovery" & vbTab & vbTab & "Session_9"}, Main.DisList)
            Assert.Contains("Card Owner", File.ReadAllText(e.Folder & "Start\profile.cfg"))
        End Using
    End Sub

End Class
