Imports System.Data.SqlServerCe

Namespace DAS5DatabaseDataSetTableAdapters

    ''' <summary>Reads one table of the database that My.Settings.DAS5DatabaseConnectionString names.</summary>
    Public MustInherit Class TabellenAdapter
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' Set once by the derived class's constructor and pasted into the SELECT text as it
        ''' stands, with no quoting.
        ''' </summary>
        Private ReadOnly Tabelle As String
        ''' <summary>
        ''' When True, which is the default, Fill empties the target table before loading, so a
        ''' refill holds only the rows just read. When False, DataTable.Load works on top of the
        ''' rows already there.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        Protected Sub New(tabelle As String)
            Me.Tabelle = tabelle
        End Sub

        ''' <summary>
        ''' Opens a new connection for each call and disposes it at the end. DataTable.Load takes
        ''' the reader's rows straight into dataTable, and takes its columns from the reader when
        ''' the table has none yet.
        ''' </summary>
        Public Sub Fill(dataTable As DataTable)
            Using con As New SqlCeConnection(My.Settings.DAS5DatabaseConnectionString)
                con.Open()
                Using cmd As New SqlCeCommand("SELECT * FROM " & Tabelle, con)
                    ' Clearing comes after Open has succeeded, so a connection that fails to open
                    ' leaves the old rows in place.
                    If ClearBeforeFill Then dataTable.Clear()
                    dataTable.Load(cmd.ExecuteReader())
                End Using
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' Each of the four adapters only fixes the table name that TabellenAdapter reads.
    ''' </summary>
    Public Class KundenTableAdapter
        Inherits TabellenAdapter
        Public Sub New()
            MyBase.New("Kunden")
        End Sub
    End Class

    Public Class MessorteTableAdapter
        Inherits TabellenAdapter
        Public Sub New()
            MyBase.New("Messorte")
        End Sub
    End Class

    Public Class MessungenTableAdapter
        Inherits TabellenAdapter
        Public Sub New()
            MyBase.New("Messungen")
        End Sub
    End Class

    Public Class MessdatenTableAdapter
        Inherits TabellenAdapter
        Public Sub New()
            MyBase.New("Messdaten")
        End Sub
    End Class

    ''' <summary>
    ''' Carries two settings and the four adapters as plain properties; it has no behaviour of its
    ''' own.
    ''' </summary>
    Public Class TableAdapterManager
        Inherits System.ComponentModel.Component

        Public Enum UpdateOrderOption
            InsertUpdateDelete
        End Enum

        Public Property BackupDataSetBeforeUpdate As Boolean
        Public Property UpdateOrder As UpdateOrderOption
        Public Property KundenTableAdapter As KundenTableAdapter
        Public Property MessorteTableAdapter As MessorteTableAdapter
        Public Property MessungenTableAdapter As MessungenTableAdapter
        Public Property MessdatenTableAdapter As MessdatenTableAdapter
    End Class

End Namespace
