' Stand-in for the Chart of System.Web.DataVisualization (not in Mono): a plain data-bound control
' that binds to its data source and draws nothing; a chart renderer is not rebuilt.
Namespace System.Web.UI.DataVisualization.Charting

    Public Class Chart
        Inherits System.Web.UI.WebControls.DataBoundControl
    End Class

End Namespace
