''' <summary>
''' Shows fixed Italian notice and error dialogs with a single OK button, for empty lists, missing
''' selections and card-reading results. Each routine only displays its message and returns, leaving
''' any follow-up to the caller.
''' </summary>
Module ShareMessageBox

    Public Sub select_ClassByServiceError()
        ' vbCr followed by vbLf gives the same CR LF line break as the vbCrLf used in
        ' cardNotSelected.
        Dim info As String = String.Format("Calendari non presenti in elenco.{0}{1}", vbCr, vbLf)
        info &= "Aggiungere nuovi calendari tramite la procedura di inserimento."
        MessageBox.Show(info, "Assenza servizi", _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Information)
    End Sub
    Public Sub selectUserError()
        Dim info As String = "Inserire un nuovo utente tramite il punsate 'Nuovo'."
        MessageBox.Show(info, "Utenti non presenti", _
                           MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
    End Sub

    Public Sub userIdentified()
        Dim info As String = String.Format("Utente identificato.{0}{1}Rimuovere la card dal lettore.", vbCr, vbLf)
        MessageBox.Show(info, "Lettura completata", _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Uses the Error icon, like cardNotSelected; the other dialogs use Information.
    ''' </summary>
    Public Sub userNotSelected()
        MessageBox.Show("Utente non selezionato.", "Utente non valido.", _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Error)
    End Sub
    ''' <summary>
    ''' Only shows the notice; no card or user data is read or changed here.
    ''' </summary>
    Public Sub readAllCardForUserError()
        Dim info As String = "Risultano delle card associate all'utente. Rimuovere tutte le card prima di procedere alla rimozione dell'utente."
        MessageBox.Show(info, "Info", _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Information)
    End Sub
    Public Sub cardNotSelected()
        Dim info As String = "Card non selezionata." & vbCrLf
        info &= "Selezionare la card prima di procedere."
        MessageBox.Show(info, "Card non valida", _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Error)
    End Sub
End Module
