' Stand-in for the AjaxControlToolkit Rating control (the toolkit is not served here): it offers the
' values 1 to MaxRating in the browser and takes the chosen one back on postback as CurrentRating.
Imports System.Collections.Specialized
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace AjaxControlToolkit

    Public Class Rating
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Property MaxRating As Integer
            Get
                Return If(CType(ViewState("MaxRating"), Integer?), 5)
            End Get
            Set(value As Integer)
                ViewState("MaxRating") = value
            End Set
        End Property

        Public Property CurrentRating As Integer
            Get
                Return If(CType(ViewState("CurrentRating"), Integer?), 3)
            End Get
            Set(value As Integer)
                ViewState("CurrentRating") = value
            End Set
        End Property

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Span
            End Get
        End Property

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Page.RegisterRequiresPostBack(Me)
        End Sub

        ''' <summary>
        ''' Renders one plain radio button per value, 1 to MaxRating, with the current value
        ''' checked, where the toolkit's Rating draws stars styled by CSS classes and worked by
        ''' client script.
        ''' </summary>
        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For value As Integer = 1 To MaxRating
                writer.AddAttribute(HtmlTextWriterAttribute.Type, "radio")
                writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
                writer.AddAttribute(HtmlTextWriterAttribute.Value, CStr(value))
                If value = CurrentRating Then writer.AddAttribute(HtmlTextWriterAttribute.Checked, "checked")
                writer.RenderBeginTag(HtmlTextWriterTag.Input)
                writer.RenderEndTag()
                writer.Write(value)
            Next
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim chosen As Integer
            If Integer.TryParse(postCollection(postDataKey), chosen) AndAlso chosen >= 1 AndAlso chosen <= MaxRating Then
                CurrentRating = chosen
            End If
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub
    End Class

End Namespace
