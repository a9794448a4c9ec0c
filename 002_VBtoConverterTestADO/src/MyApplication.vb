Namespace My

    ''' <summary>
    ''' The application framework starts the program with FrmMain's default instance as the main
    ''' window, so that the test forms' FrmMain.Log reaches the window on screen.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.VBtoConverterTestADO.FrmMain
        End Sub

    End Class

End Namespace
