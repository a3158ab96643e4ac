Imports System.ComponentModel

''' <summary>
''' The BindingSource of MainFrm's chain Kunden → Messorte → Messungen → Messdaten. It gives Mono's BindingSource
''' what the forms expect of the .NET one: AddNew makes the new row the current one; a list that is empty (a
''' customer without sites) still has its table's columns, so the sources chained to it keep their relation; and
''' a list's reset reaches the chained sources before its new columns do, so they read a valid position; and the
''' commit of a new row, which Mono's DataView reports as a second ItemAdded, reaches the grid as ItemChanged; and
''' the current row changes, as in .NET, when a list's first row comes or a reset leaves it empty.
''' </summary>
Public Class DAS5BindingSource
    Inherits BindingSource

    Private SpaltenGeändert As Boolean
    Private Anzahl As Integer

    Public Sub New(container As IContainer)
        MyBase.New(container)
    End Sub

    Public Overrides Function AddNew() As Object
        Dim Zeile = MyBase.AddNew()
        Position = List.IndexOf(Zeile)
        Return Zeile
    End Function

    Public Overrides Function GetItemProperties(listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection
        Dim Quelle As Object = DataSource
        Do While TypeOf Quelle Is BindingSource
            Quelle = CType(Quelle, BindingSource).DataSource
        Loop
        Dim Daten = TryCast(Quelle, DataSet)
        If TypeOf List Is ITypedList OrElse Daten Is Nothing Then Return MyBase.GetItemProperties(listAccessors)
        If Daten.Relations.Contains(DataMember) Then Return CType(Daten.Relations(DataMember).ChildTable.DefaultView, ITypedList).GetItemProperties(listAccessors)
        If Daten.Tables.Contains(DataMember) Then Return CType(Daten.Tables(DataMember).DefaultView, ITypedList).GetItemProperties(listAccessors)
        Return MyBase.GetItemProperties(listAccessors)
    End Function

    Protected Overrides Sub OnListChanged(e As ListChangedEventArgs)
        Select Case e.ListChangedType
            Case ListChangedType.PropertyDescriptorChanged
                SpaltenGeändert = True
                Return
            Case ListChangedType.ItemAdded
                If Anzahl = 0 Then
                    e = New ListChangedEventArgs(ListChangedType.Reset, -1)
                ElseIf Count <= Anzahl Then
                    e = New ListChangedEventArgs(ListChangedType.ItemChanged, e.NewIndex)
                End If
        End Select
        Anzahl = Count
        MyBase.OnListChanged(e)
        If e.ListChangedType = ListChangedType.Reset Then
            If Count = 0 Then OnCurrentChanged(EventArgs.Empty)
            If SpaltenGeändert Then
                SpaltenGeändert = False
                MyBase.OnListChanged(New ListChangedEventArgs(ListChangedType.PropertyDescriptorChanged, CType(Nothing, PropertyDescriptor)))
            End If
        End If
    End Sub
End Class
