' Stand-in for Infragistics.WebUI.UltraWebListbar: an ASP.NET control that shows its groups one below the other, each
' as a header (text and expansion image) over the user control that the group loads from its UserControlUrl.
' Groups added in code are kept in view state and made again on postback, with their user controls.
' In markup: <%@ Register TagPrefix="iglbar" Namespace="Infragistics.WebUI.UltraWebListbar" Assembly="Infragistics" %>
' and <iglbar:UltraWebListbar runat="server" ...><Groups><iglbar:Group Key=".." Text=".." UserControlUrl=".." /></Groups>.
Imports System.ComponentModel
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Infragistics.WebUI.UltraWebListbar

    ''' <summary>The look of a group header in one state.</summary>
    Public Class HeaderStateAppearance
        Private _image As String

        Public Property ExpansionIndicatorImage() As String
            Get
                Return _image
            End Get
            Set(ByVal value As String)
                _image = value
            End Set
        End Property
    End Class

    Public Class HeaderAppearance
        Private ReadOnly _collapsed As New HeaderStateAppearance
        Private ReadOnly _expanded As New HeaderStateAppearance

        Public ReadOnly Property CollapsedAppearance() As HeaderStateAppearance
            Get
                Return _collapsed
            End Get
        End Property

        Public ReadOnly Property ExpandedAppearance() As HeaderStateAppearance
            Get
                Return _expanded
            End Get
        End Property
    End Class

    Public Class Group
        Private ReadOnly _header As New HeaderAppearance
        Private _text, _key, _url, _textAlign As String
        Private _control As Control
        Friend Owner As UltraWebListbar

        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String, ByVal key As String)
            _text = text
            _key = key
        End Sub

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
            End Set
        End Property

        Public Property Key() As String
            Get
                Return _key
            End Get
            Set(ByVal value As String)
                _key = value
            End Set
        End Property

        ''' <summary>The .ascx the group shows, relative to the template (page or user control) holding the list bar.</summary>
        Public Property UserControlUrl() As String
            Get
                Return _url
            End Get
            Set(ByVal value As String)
                _url = value
            End Set
        End Property

        Public Property TextAlign() As String
            Get
                Return _textAlign
            End Get
            Set(ByVal value As String)
                _textAlign = value
            End Set
        End Property

        <PersistenceMode(PersistenceMode.InnerProperty)> _
        Public ReadOnly Property HeaderAppearance() As HeaderAppearance
            Get
                Return _header
            End Get
        End Property

        ''' <summary>The user control loaded from UserControlUrl (Nothing until the list bar is on a page).</summary>
        Public ReadOnly Property UserControl() As Control
            Get
                If _control Is Nothing AndAlso Owner IsNot Nothing Then _control = Owner.LoadGroupControl(Me)
                Return _control
            End Get
        End Property

        Friend Sub Detach()
            If _control IsNot Nothing AndAlso Owner IsNot Nothing Then Owner.Controls.Remove(_control)
            _control = Nothing
            Owner = Nothing
        End Sub
    End Class

    Public Class Groups
        Inherits System.Collections.ObjectModel.Collection(Of Group)
        Private ReadOnly _owner As UltraWebListbar

        Friend Sub New(ByVal owner As UltraWebListbar)
            _owner = owner
        End Sub

        ''' <summary>The group with the key, or Nothing.</summary>
        Public Function FromKey(ByVal key As String) As Group
            For Each g As Group In Me
                If String.Equals(g.Key, key, StringComparison.OrdinalIgnoreCase) Then Return g
            Next
            Return Nothing
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Group)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            If _owner.Page IsNot Nothing Then
                Dim c As Control = item.UserControl
            End If
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Detach()
            MyBase.RemoveItem(index)
        End Sub
    End Class

    <ParseChildren(True), PersistChildren(False)> _
    Public Class UltraWebListbar
        Inherits WebControl
        Implements INamingContainer
        Private ReadOnly _groups As Groups

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
            _groups = New Groups(Me)
        End Sub

        <PersistenceMode(PersistenceMode.InnerProperty)> _
        Public ReadOnly Property Groups() As Groups
            Get
                Return _groups
            End Get
        End Property

        Friend Function LoadGroupControl(ByVal g As Group) As Control
            If String.IsNullOrEmpty(g.UserControlUrl) OrElse Page Is Nothing Then Return Nothing
            Dim template As TemplateControl = If(TemplateControl, Page)
            Dim c As Control = template.LoadControl(g.UserControlUrl)
            c.ID = "Group_" & If(g.Key, _groups.IndexOf(g).ToString())
            Controls.Add(c)
            Return c
        End Function

        Protected Overrides Sub OnInit(ByVal e As EventArgs)
            MyBase.OnInit(e)
            For Each g As Group In _groups
                Dim c As Control = g.UserControl
            Next
        End Sub

        ''' <summary>Keeps every group's settings, so groups added in code come back on postback.</summary>
        Protected Overrides Function SaveViewState() As Object
            Dim list As New ArrayList
            For Each g As Group In _groups
                list.Add(New String() {g.Text, g.Key, g.UserControlUrl, g.TextAlign, g.HeaderAppearance.CollapsedAppearance.ExpansionIndicatorImage, g.HeaderAppearance.ExpandedAppearance.ExpansionIndicatorImage})
            Next
            Return New Pair(MyBase.SaveViewState(), list)
        End Function

        Protected Overrides Sub LoadViewState(ByVal savedState As Object)
            Dim p As Pair = TryCast(savedState, Pair)
            If p Is Nothing Then
                MyBase.LoadViewState(savedState)
                Return
            End If
            MyBase.LoadViewState(p.First)
            For Each s As String() In DirectCast(p.Second, ArrayList)
                If _groups.FromKey(s(1)) IsNot Nothing Then Continue For
                Dim g As New Group(s(0), s(1))
                g.UserControlUrl = s(2)
                g.TextAlign = s(3)
                g.HeaderAppearance.CollapsedAppearance.ExpansionIndicatorImage = s(4)
                g.HeaderAppearance.ExpandedAppearance.ExpansionIndicatorImage = s(5)
                _groups.Add(g)
            Next
        End Sub

        ''' <summary>Each group: its header, then its user control (all groups shown expanded).</summary>
        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            ' Headers get no click handling or client script, so a group can't be collapsed in the
            ' browser and every body is always rendered, unlike Infragistics, whose group headers
            ' expand and collapse their groups.
            For Each g As Group In _groups
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "ListbarGroupHeader")
                If Not String.IsNullOrEmpty(g.TextAlign) Then writer.AddStyleAttribute(HtmlTextWriterStyle.TextAlign, g.TextAlign.ToLowerInvariant())
                writer.RenderBeginTag(HtmlTextWriterTag.Div)
                ' Only the expanded image is drawn. The collapsed appearance's image is kept in
                ' view state but is never rendered here.
                Dim image As String = g.HeaderAppearance.ExpandedAppearance.ExpansionIndicatorImage
                If Not String.IsNullOrEmpty(image) Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Src, ResolveClientUrl(image))
                    writer.AddAttribute(HtmlTextWriterAttribute.Alt, "")
                    writer.AddStyleAttribute("float", "right")
                    writer.RenderBeginTag(HtmlTextWriterTag.Img)
                    writer.RenderEndTag()
                End If
                writer.WriteEncodedText(If(g.Text, ""))
                writer.RenderEndTag()
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "ListbarGroupBody")
                writer.RenderBeginTag(HtmlTextWriterTag.Div)
                If g.UserControl IsNot Nothing Then g.UserControl.RenderControl(writer)
                writer.RenderEndTag()
            Next
        End Sub
    End Class

End Namespace
