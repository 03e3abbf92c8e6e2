' Puts English interface text on Form1's controls by reading an XML source and copying each
' element's inner XML into the Text of the control whose name matches the element's name. Controls
' that have no matching element keep their current text. The french routine has an empty body, so
' calling it changes nothing on the form.
Imports System.Xml

Module Language

    ''' <summary>
    ''' Empty body: calling this leaves every control's text as it is.
    ''' </summary>
    Friend Sub french()

    End Sub

    Friend Sub english()
        ' Any runtime error, such as an unreadable source or malformed XML, skips only the failing
        ' statement, so the form may end up partly translated and no exception reaches the caller.
        On Error Resume Next

        ' Setting XmlResolver to Nothing keeps the reader from resolving external resources that
        ' the document refers to.
        Dim reader As XmlReader = New Xml.XmlTextReader(Form1.XML_English) With {.XmlResolver = Nothing}
        While reader.Read()
            ' ReadInnerXml returns the element's content, including any nested markup, and leaves
            ' the reader on the node after the end tag, so the checks below in this pass test that
            ' next node.
            If reader.Name = "TabHome" Then Form1.TabAcc.Text = reader.ReadInnerXml.ToString
            If reader.Name = "TabAbout" Then Form1.TabAbout.Text = reader.ReadInnerXml.ToString

            If reader.Name = "LbStatus" Then Form1.LbStatus.Text = reader.ReadInnerXml.ToString
            If reader.Name = "BtnCreateISO" Then Form1.BtnCreateISO.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbChoosWorkDir" Then Form1.LbChoosWorkDir.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbChoosIso" Then Form1.LbChoosIso.Text = reader.ReadInnerXml.ToString

            If reader.Name = "BtnBrowsePrjt" Then Form1.BtnBrowsePrjt.Text = reader.ReadInnerXml.ToString
            If reader.Name = "BtnBrowseISO" Then Form1.BtnBrowseISO.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbDestUnzip" Then Form1.LbDestUnzip.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbInfoInstallUpgrade" Then Form1.LbInfoInstallUpgrade.Text = reader.ReadInnerXml.ToString
            If reader.Name = "CkRemoveUpgrade" Then Form1.CkRemoveUpgrade.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbDisableUpgrade" Then Form1.LbDisableUpgrade.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbInfoEnableUpgradeOld" Then Form1.LbInfoEnableUpgradeOld.Text = reader.ReadInnerXml.ToString
            If reader.Name = "CkUpgradeW11" Then Form1.CkUpgradeW11.Text = reader.ReadInnerXml.ToString
            If reader.Name = "BtnOKInstallSett" Then Form1.BtnOKInstallSett.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbInfoInstallPe" Then Form1.LbInfoInstallPe.Text = reader.ReadInnerXml.ToString
            If reader.Name = "BtnMNT" Then Form1.BtnMNT.Text = reader.ReadInnerXml.ToString

            If reader.Name = "GrpModifsBoot" Then Form1.GrpModifsBoot.Text = reader.ReadInnerXml.ToString
            If reader.Name = "CkBootCompatib" Then Form1.CkBootCompatib.Text = reader.ReadInnerXml.ToString
            If reader.Name = "CkBootOldSetup" Then Form1.CkBootOldSetup.Text = reader.ReadInnerXml.ToString

            If reader.Name = "RdBtn_Save" Then Form1.RdBtn_Save.Text = reader.ReadInnerXml.ToString
            If reader.Name = "RdBtn_Discard" Then Form1.RdBtn_Discard.Text = reader.ReadInnerXml.ToString

            If reader.Name = "BtnUNMNT" Then Form1.BtnUNMNT.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbInfoInstallOOBE" Then Form1.LbInfoInstallOOBE.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbDesIumOOBE" Then Form1.LbDesIumOOBE.Text = reader.ReadInnerXml.ToString
            If reader.Name = "BtnAddIumOOBE" Then Form1.BtnAddIumOOBE.Text = reader.ReadInnerXml.ToString

            If reader.Name = "LbInfoSetupDIK" Then Form1.LbInfoSetupDIK.Text = reader.ReadInnerXml.ToString
            If reader.Name = "LbDesDIK" Then Form1.LbDesDIK.Text = reader.ReadInnerXml.ToString
            If reader.Name = "CkFullDIK" Then Form1.CkFullDIK.Text = reader.ReadInnerXml.ToString
            If reader.Name = "CkLnkDIK" Then Form1.CkLnkDIK.Text = reader.ReadInnerXml.ToString
            If reader.Name = "BtnAddDIK" Then Form1.BtnAddDIK.Text = reader.ReadInnerXml.ToString

            If reader.Name = "LbAboutDes" Then Form1.LbAboutDes.Text = reader.ReadInnerXml.ToString
        End While
        ' Runs even after errors in the loop because of On Error Resume Next, and releases the
        ' reader's source.
        reader.Close()
    End Sub
End Module
