Imports PCmeasure.PCMeasurement

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The form as TransistorMeasureMain starts it: created and shown, so that Load runs.
''' </summary>
Public MustInherit Class FormFixture
    Implements IDisposable

    Friend ReadOnly Form As frmMain

    Protected Sub New()
        Form = New frmMain()
        Form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Pumps the form's messages until the condition holds, for at most 20 seconds.</summary>
    Protected Sub PumpUntil(ByVal condition As Func(Of Boolean))
        Dim timer As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do Until condition()
            Assert.True(timer.ElapsedMilliseconds < 20000, "no reply in time")
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>Shows the tab and clicks the button on it, as a user does.</summary>
    Friend Sub Click(ByVal tab As TabPage, ByVal button As Button)
        Form.TabControl1.SelectedTab = tab
        Application.DoEvents()
        button.PerformClick()
    End Sub

    ''' <summary>Clicks as Click does and closes the message box that shows; returns its title.</summary>
    Friend Function ClickAndCloseMessage(ByVal tab As TabPage, ByVal button As Button) As String
        Dim title As String = Nothing
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each shown As Form In Application.OpenForms
                                            If shown IsNot Form Then title = shown.Text : shown.Close() : Exit For
                                        Next
                                    End Sub
            closer.Start()
            Click(tab, button)
        End Using
        Return title
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' Lets the read threads finish their last calls into the form.
        Dim timer As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do While timer.ElapsedMilliseconds < 200
            Application.DoEvents()
        Loop
        Form.Dispose()
    End Sub
End Class
