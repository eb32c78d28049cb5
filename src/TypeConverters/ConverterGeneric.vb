Imports System
Imports System.ComponentModel

Namespace TypeConverters
    ''' <summary>
    ''' Better looking way to get values for an enumerator.
    ''' </summary>
    Public Class ConverterGeneric
        Inherits StringConverter

        ''' <summary>
        ''' Neither override reads context, so every property using this converter gets the same
        ''' locked list behaviour.
        ''' </summary>
        Public Sub New()
            ' Empty Constructor
        End Sub

        Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            ' Enable use of GetStandardValues
            Return True
        End Function


        Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            ' Show only entries from GetStandardValues and prevent user from typing his/her own.
            Return True
        End Function

    End Class

End Namespace
