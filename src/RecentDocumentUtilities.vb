''' <summary>
''' Keeps the recent-documents list in FormWorkspace.AppSettings.RecentDocuments newest first and
''' capped at ten entries. Adding and removing match entries by FilePath and then call
''' FormWorkspace.UpdateRecentDocuments, while CheckRecentDocuments drops entries whose file no
''' longer exists without that call.
''' </summary>
Module RecentDocumentUtilities

    Public Sub AddToRecentDocuments(filePath As String)
        ' Does this filePath already exist in the list?
        For i = (FormWorkspace.AppSettings.RecentDocuments.Count - 1) To 0 Step -1
            If FormWorkspace.AppSettings.RecentDocuments.Item(i).FilePath = filePath Then
                ' File already exists in list
                FormWorkspace.AppSettings.RecentDocuments.RemoveAt(i)
                ' Only the first match found from the end is removed, so an earlier duplicate
                ' would stay.
                Exit For
            End If
        Next
        Dim recDoc As New RecentDocument
        recDoc.FilePath = filePath
        recDoc.FileName = IO.Path.GetFileName(filePath)
        recDoc.FileFolder = IO.Path.GetDirectoryName(filePath)
        ' Inserting at index 0 makes the list newest first; re-adding a path moves it to the top
        ' because its old entry was removed above.
        FormWorkspace.AppSettings.RecentDocuments.Insert(0, recDoc)
        ' Removing index 10 repeatedly leaves ten entries, e.g. eleven after the insert drops only
        ' the oldest.
        While FormWorkspace.AppSettings.RecentDocuments.Count > 10
            FormWorkspace.AppSettings.RecentDocuments.RemoveAt(10)
        End While
        FormWorkspace.UpdateRecentDocuments()
    End Sub

    Public Sub RemoveFromRecentDocuments(filePath As String)
        For i = (FormWorkspace.AppSettings.RecentDocuments.Count - 1) To 0 Step -1
            If FormWorkspace.AppSettings.RecentDocuments.Item(i).FilePath = filePath Then
                ' File exists in list
                FormWorkspace.AppSettings.RecentDocuments.RemoveAt(i)
                Exit For
            End If
        Next
        FormWorkspace.UpdateRecentDocuments()
    End Sub

    Public Sub CheckRecentDocuments()
        ' Walking backward keeps the remaining indices valid as RemoveAt shifts later items down.
        For i = (FormWorkspace.AppSettings.RecentDocuments.Count - 1) To 0 Step -1
            If Not IO.File.Exists(FormWorkspace.AppSettings.RecentDocuments.Item(i).FilePath) Then
                FormWorkspace.AppSettings.RecentDocuments.RemoveAt(i)
            End If
        Next

    End Sub
End Module
