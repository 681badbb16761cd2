Imports System.Reflection

Public Class MainWindowTests
    <Fact>
    Public Sub StartsWithPCSettingsAndTheClockTicks()
        Run(Sub()
                Dim window As Main = StartMain()
                Assert.Equal(New String() {"PC Settings"}, window.MdiChildren.Select(Function(f) f.Text).ToArray())
                Assert.Same(window.MdiChildren(0), pcsetti)
                window.TimeStripStatusLabel.Text = ""
                Assert.True(WaitFor(Function() window.TimeStripStatusLabel.Text <> ""))
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductAndClosesOnOK()
        Run(Sub()
                Dim window As Main = StartMain()
                window.AboutToolStripMenuItem1.PerformClick()
                Dim box As About = Application.OpenForms.OfType(Of About)().Single()
                Assert.Equal("GARVOLIX", box.LabelProductName.Text)
                Assert.StartsWith("Version ", box.LabelVersion.Text)
                box.OKButton.PerformClick()
                Assert.True(box.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub F1OpensTheHelpFileInTheHelpViewer()
        Run(Sub()
                Dim viewer As String = Path.Combine(Path.GetTempPath(), "garvolix-help-viewer")
                File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & viewer & ".out""" & vbLf)
                Process.Start("chmod", "+x " & viewer).WaitForExit()
                File.Delete(viewer & ".out")
                Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
                Dim window As Main = StartMain()
                ' F1 as the message loop hands a key to the menus' shortcuts; the Help File item is hidden.
                Dim key As Message = Message.Create(window.Handle, &H100, New IntPtr(Keys.F1), IntPtr.Zero)
                GetType(ToolStripManager).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, New Object() {key, Keys.F1})
                Assert.True(WaitFor(Function() File.Exists(viewer & ".out") AndAlso File.ReadAllText(viewer & ".out") <> ""))
                Assert.EndsWith("Support/GARVOLIX Help.chm", File.ReadAllText(viewer & ".out").Trim())
                Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(GetType(Main).Assembly.Location), "Support", "GARVOLIX Help.chm")))
            End Sub)
    End Sub
End Class
