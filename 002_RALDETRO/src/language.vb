Imports System.Xml

Module Language

    Friend Sub french()

    End Sub

    Friend Sub english()
        ' Any failure, such as a missing file, malformed XML or a control that throws, is skipped,
        ' so the form keeps its current captions instead of raising an error.
        On Error Resume Next

        ' Setting XmlResolver to Nothing stops the reader from fetching external DTDs or entities
        ' named in the language file.
        Dim XXX As XmlReader = New Xml.XmlTextReader(Form1.XML_English) With {.XmlResolver = Nothing}
        ' Element names are compared case-sensitively and names not listed below are ignored. When
        ' the same name appears twice, the later value replaces the earlier one.
        While XXX.Read()
            ' ReadInnerXml returns the element's inner markup rather than decoded text, and moves
            ' the reader past the closing tag.
            If XXX.Name = "TabHome" Then Form1.TabAcc.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "TabAbout" Then Form1.TabAbout.Text = XXX.ReadInnerXml.ToString

            If XXX.Name = "LbStatus" Then Form1.LbStatus.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "BtnCreateISO" Then Form1.BtnCreateISO.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbChoosWorkDir" Then Form1.LbChoosWorkDir.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbChoosIso" Then Form1.LbChoosIso.Text = XXX.ReadInnerXml.ToString

            If XXX.Name = "BtnBrowsePrjt" Then Form1.BtnBrowsePrjt.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "BtnBrowseISO" Then Form1.BtnBrowseISO.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbDestUnzip" Then Form1.LbDestUnzip.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbInfoInstallUpgrade" Then Form1.LbInfoInstallUpgrade.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "CkRemoveUpgrade" Then Form1.CkRemoveUpgrade.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbDisableUpgrade" Then Form1.LbDisableUpgrade.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbInfoEnableUpgradeOld" Then Form1.LbInfoEnableUpgradeOld.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "CkUpgradeW11" Then Form1.CkUpgradeW11.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "BtnOKInstallSett" Then Form1.BtnOKInstallSett.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbInfoInstallPe" Then Form1.LbInfoInstallPe.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "BtnMNT" Then Form1.BtnMNT.Text = XXX.ReadInnerXml.ToString

            If XXX.Name = "GrpModifsBoot" Then Form1.GrpModifsBoot.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "CkBootCompatib" Then Form1.CkBootCompatib.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "CkBootOldSetup" Then Form1.CkBootOldSetup.Text = XXX.ReadInnerXml.ToString

            If XXX.Name = "RdBtn_Save" Then Form1.RdBtn_Save.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "RdBtn_Discard" Then Form1.RdBtn_Discard.Text = XXX.ReadInnerXml.ToString

            If XXX.Name = "BtnUNMNT" Then Form1.BtnUNMNT.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbInfoInstallOOBE" Then Form1.LbInfoInstallOOBE.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbDesIumOOBE" Then Form1.LbDesIumOOBE.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "BtnAddIumOOBE" Then Form1.BtnAddIumOOBE.Text = XXX.ReadInnerXml.ToString

            If XXX.Name = "LbInfoSetupDIK" Then Form1.LbInfoSetupDIK.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "LbDesDIK" Then Form1.LbDesDIK.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "CkFullDIK" Then Form1.CkFullDIK.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "CkLnkDIK" Then Form1.CkLnkDIK.Text = XXX.ReadInnerXml.ToString
            If XXX.Name = "BtnAddDIK" Then Form1.BtnAddDIK.Text = XXX.ReadInnerXml.ToString

            If XXX.Name = "LbAboutDes" Then Form1.LbAboutDes.Text = XXX.ReadInnerXml.ToString
        End While
        XXX.Close()
    End Sub
End Module
