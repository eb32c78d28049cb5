''' <summary>
''' Holds an application name, four integer version parts and a version string; the strings default
''' to empty and the numbers to zero.
''' </summary>
Public Class FileVersionInfo

#Region " Properties "

  Public Property ApplicationName As String = String.Empty
  Public Property MajorVersion As Integer
  Public Property MinorVersion As Integer
  Public Property BuildVersion As Integer
  Public Property RevisionVersion As Integer
  ''' <summary>
  ''' Stored apart from the four numeric parts; nothing in this class builds it from them or keeps
  ''' them in step.
  ''' </summary>
  Public Property Version As String = String.Empty

#End Region

End Class
