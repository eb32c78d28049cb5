''' <summary>
''' implements the IDispose to automatically
''' dispose the var holding the old point
''' </summary>
''' <remarks>
''' During the constructor this object changes
''' the cursor and when the object is disposed
''' it returns the cursor to the original state
''' </remarks>
Public Class Hourglass 'implement IDispose
  Implements IDisposable

#Region " Properties "

  Public Shared Property Enabled As Boolean
    Get
      Return Application.UseWaitCursor
    End Get
    Set(value As Boolean)
      ' Skip the cursor refresh message when the state is unchanged.
      If value = Application.UseWaitCursor Then Exit Property
      Application.UseWaitCursor = value

      'Update the active form, in case some menu items don't change to the wait cursor
      Dim activeForm As Form = Form.ActiveForm
      If Not (activeForm Is Nothing) AndAlso Not (activeForm.Handle = Nothing) Then
        'Send WM_SETCURSOR message to update the cursor in the form
        NativeMethods.SendMessage(activeForm.Handle, &H20, activeForm.Handle, 1)
      End If
    End Set
  End Property

#End Region

  ''' <summary>
  ''' Wrap in a Using block so Dispose clears the wait cursor even when the task throws.
  ''' </summary>
  Public Sub New() 'constructor change the cursor
    Enabled = True
  End Sub

#Region " Private Methods "

  'implement IDisposable 
  Private disposedValue As Boolean = False 'This value detects Redundant calls changes
  'this Sub implements Idisposeable
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    ' Repeated Dispose calls clear the cursor only once. Enabled is shared, so disposing one
    ' instance ends the wait cursor even while another instance is still live.
    If Not Me.disposedValue Then
      Enabled = False 'set the Cursor back to original state
    End If
    Me.disposedValue = True
  End Sub

#End Region

#Region " Public Methods "

  'This Sub implements Idisposeable 
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True) 'do not change this code
    GC.SuppressFinalize(Me) 'tell the GC to not call the Finalized 
  End Sub

#End Region

End Class
