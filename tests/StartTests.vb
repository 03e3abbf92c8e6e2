''' <summary>Each program's start opens its window with its controls.</summary>
Public Class StartTests

    ''' <summary>
    ''' DIK_Download must open with its French title, a label naming Deployment_Ium_Kit and a
    ''' visible, enabled Télécharger button.
    ''' </summary>
    <Fact>
    Sub DIKDownloadOpensItsWindow()
        Using app As New AppRunner(AddressOf DIK_Download.My.MyApplication.Main)
            Dim form = CType(app.Form, DIK_Download.Form1)
            Assert.Contains("Télécharger DIK", app.Get(Function() form.Text))
            Assert.Contains("Deployment_Ium_Kit", app.Get(Function() form.Label1.Text))
            Assert.True(app.Get(Function() form.BtnDLDIK.Visible AndAlso form.BtnDLDIK.Enabled))
            Assert.Equal("Télécharger", app.Get(Function() form.BtnDLDIK.Text))
        End Using
    End Sub

    <Fact>
    Sub RALDETROOpensSetupPatchium()
        Using app As New AppRunner(AddressOf RALDETRO.My.MyApplication.Main)
            Dim form = CType(app.Form, RALDETRO.Form1)
            ' The title must be "Setup Patchium" followed by a four-part version, for example
            ' 1.2.3.4.
            Assert.Matches("^Setup Patchium \d+(\.\d+){3}$", app.Get(Function() form.Text))
            Assert.Contains("Console Setup Patchium", app.Get(Function() form.TxtCons.Text))
            ' Tab names are compared in order, so reordering the tabs fails this test.
            Dim tabs As String() = app.Get(Function() form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Name).ToArray())
            Assert.Equal({"TabAcc", "TabInstall", "TabMnt", "TabOOBE", "TabDIK", "TabAbout"}, tabs)
        End Using
    End Sub

End Class
