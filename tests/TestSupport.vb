<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's modules as frmMain_Load does (without the licence gate) and closes the
''' message boxes that a job shows, keeping their captions.
''' </summary>
Module TestSupport

    Private bStarted As Boolean

    Public Sub Start()
        If bStarted Then Return
        bStarted = True
        modSetup.Initialise()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US", False)
    End Sub

    ''' <summary>Runs the action, closing every message box it opens; returns their captions.</summary>
    Public Function CloseDialogs(ByVal job As Action) As List(Of String)
        Dim captions As New List(Of String)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If f.Modal Then
                                         captions.Add(f.Text)
                                         f.Close()
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            job()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        Return captions
    End Function

End Module
