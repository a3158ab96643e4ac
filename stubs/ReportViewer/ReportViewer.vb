' Plain stand-in for Microsoft.Reporting.WinForms (the ReportViewer control and its LocalReport), which
' cannot be had here. It renders no layout: Render returns a text document holding the report path, each
' parameter and each data source's rows, so that what DAS51 computed can be read back.
Imports System.Collections.Specialized
Imports System.Text
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Public ReadOnly Property LocalReport As New LocalReport
    End Class

    Public Class LocalReport
        Private Const LinesPerPage As Integer = 60
        Public Property ReportPath As String
        Public Property EnableExternalImages As Boolean
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Private ReadOnly parameters As New List(Of ReportParameter)
        Private lines As List(Of String)

        Public Sub SetParameters(ByVal values As IEnumerable(Of ReportParameter))
            For Each p In values
                If p Is Nothing Then Throw New ArgumentNullException("parameters")
                parameters.RemoveAll(Function(q) q.Name = p.Name)
                parameters.Add(p)
            Next
        End Sub

        Public Sub Refresh()
            lines = Nothing
        End Sub

        Private Function Build() As List(Of String)
            If lines IsNot Nothing Then Return lines
            If Not IO.File.Exists(ReportPath) Then Throw New IO.FileNotFoundException("Report definition not found", ReportPath)
            lines = New List(Of String) From {"Report: " & ReportPath}
            For Each p In parameters
                lines.Add("Parameter " & p.Name & " = " & String.Join(", ", p.Values.Cast(Of String)()))
            Next
            For Each ds In DataSources
                lines.Add("DataSource " & ds.Name)
                Dim table = ds.Table
                If table Is Nothing Then Continue For
                lines.Add(String.Join(vbTab, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each r In ds.Rows
                    lines.Add(String.Join(vbTab, r.ItemArray.Select(Function(v) Convert.ToString(v))))
                Next
            Next
            Return lines
        End Function

        Public Function Render(ByVal format As String) As Byte()
            Dim text As New StringBuilder("Format: " & format & vbLf)
            Dim l = Build()
            For i = 0 To l.Count - 1
                If i > 0 AndAlso i Mod LinesPerPage = 0 Then text.Append(vbFormFeed)
                text.Append(l(i)).Append(vbLf)
            Next
            Return Encoding.UTF8.GetBytes(text.ToString())
        End Function

        Public Function GetTotalPages() As Integer
            ' Pages are 60-line blocks of the text that Render writes, so 61 lines give (61 + 59)
            ' \ 60 = 2 pages; the library counts pages of the rendered layout instead.
            Return Math.Max(1, (Build().Count + LinesPerPage - 1) \ LinesPerPage)
        End Function

        Public Function GetDocumentMap() As DocumentMapNode
            Return New DocumentMapNode
        End Function

        ''' <summary>
        ''' This is an empty body in this stub, unlike the library, where the call releases the
        ''' separate app domain that runs report expressions.
        ''' </summary>
        Public Sub ReleaseSandboxAppDomain()
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal dataSourceValue As Object)
            Me.Name = name
            Value = dataSourceValue
        End Sub

        Friend ReadOnly Property Table As DataTable
            Get
                Dim bs = TryCast(Value, BindingSource)
                If bs Is Nothing Then Return TryCast(Value, DataTable)
                Dim view = TryCast(bs.List, DataView)
                Return If(view Is Nothing, Nothing, view.Table)
            End Get
        End Property

        Friend ReadOnly Property Rows As IEnumerable(Of DataRow)
            Get
                Dim bs = TryCast(Value, BindingSource)
                If bs Is Nothing Then Return Table.Rows.Cast(Of DataRow)()
                Return bs.List.Cast(Of DataRowView).Select(Function(v) v.Row)
            End Get
        End Property
    End Class

    Public Class ReportParameter
        Public Property Name As String
        Public ReadOnly Property Values As New StringCollection
        Public Property Visible As Boolean = True

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Sub New(ByVal name As String, ByVal value As String)
            Me.New(name)
            Values.Add(value)
        End Sub

        Public Sub New(ByVal name As String, ByVal value As String, ByVal visible As Boolean)
            Me.New(name, value)
            Me.Visible = visible
        End Sub
    End Class

    Public Class DocumentMapNode
    End Class

End Namespace
