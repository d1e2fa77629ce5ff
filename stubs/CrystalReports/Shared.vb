' Stands in for Crystal Reports (CrystalDecisions.Shared), written from the program's callers:
' frmConsumePrint and frmPOSBookPrint fill parameter values; the typed reports name the rest.

Namespace CrystalDecisions.[Shared]

    ''' <summary>What the typed reports' Parameter_* properties return.</summary>
    Public Interface IParameterField
    End Interface

    Public MustInherit Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue
        Inherits ParameterValue

        Public Property Value As Object
    End Class

    ''' <summary>
    ''' The callers add one reused ParameterDiscreteValue again and again, so only the last value
    ''' at the time of ApplyCurrentValues counts.
    ''' </summary>
    Public Class ParameterValues
        Private ReadOnly m_lstValues As New List(Of ParameterValue)

        Public Function Add(ByVal value As ParameterValue) As Integer
            m_lstValues.Add(value)
            Return m_lstValues.Count - 1
        End Function

        Friend Function LastValue() As Object
            If m_lstValues.Count = 0 Then Return Nothing
            Dim objLast As ParameterDiscreteValue = TryCast(m_lstValues(m_lstValues.Count - 1), ParameterDiscreteValue)
            If objLast Is Nothing Then Return Nothing
            Return objLast.Value
        End Function
    End Class

    ''' <summary>Named only in the typed reports' ToolboxBitmap attribute.</summary>
    Public Class ExportOptions
    End Class

    ''' <summary>Parameter type of the Cached* reports' GetCustomizedCacheKey.</summary>
    Public Class RequestContext
    End Class

End Namespace
