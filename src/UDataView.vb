<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UDataView
    Inherits System.Windows.Forms.UserControl

#Region " Public Events "
    ''' <summary>
    ''' RunSpellCheck is Private, so only code inside this class can attach handlers to it;
    ''' DataChangedEvent is Public, so the game document can follow data edits.
    ''' </summary>
    Private Event RunSpellCheck As System.EventHandler(Of System.EventArgs)
    Public Event DataChangedEvent As System.EventHandler(Of System.EventArgs)
#End Region

#Region " Private Objects "
    Private m_activeItemCount As Integer
#End Region

#Region " Friends "

#End Region

#Region " Variables "
#End Region

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose always runs, even if disposing the
        ' components or the game data throws, so the base control's resources are still released.
        Try
            ' Managed members are released only on an explicit Dispose call; when disposing is
            ' False, none of them are touched.
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
                ' This control disposes _gameData itself when it is disposed, so the collection
                ' must not be used afterwards, and any other owner must not dispose it again.
                If Not (_gameData Is Nothing) Then
                    _gameData.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CommandCopyAnswersToClues As DevComponents.DotNetBar.Command
End Class
