''' <summary>
''' Values shared by the whole application. The edition flags are set at start-up
''' (MyApplication_Startup sets Evaluation); OpenWithFilePath holds the game file named on the
''' command line, which the main window opens when it loads.
''' </summary>
Module MyGlobalVariables

    Public Property Evaluation As Boolean
    Public Property Starter As Boolean
    Public Property Basic As Boolean
    Public Property Professional As Boolean
    Public Property OpenWithFilePath As String = String.Empty

End Module
