Partial Public Class MainFrm

    ''' <summary>
    ''' Returns True when a measuring place is selected; otherwise it tells the user and returns
    ''' False, so callers such as the card reading stop.
    ''' </summary>
    Public Function PrüfeAufMessort() As Boolean
        If MessorteBindingSource.Current IsNot Nothing Then Return True
        Dim Kunde As DataRowView = KundenBindingSource.Current
        ' With no current customer, the message ends with the resource text alone and no customer
        ' number.
        MessageBox.Show(My.Resources.NoMeasuringPlaceForCustomer & If(Kunde Is Nothing, "", Kunde("Kundennummer").ToString()), My.Resources.Information, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

End Class
