' Shows the T_RAUM_GRUNDREINIGUNG rows for the rooms in an id list in a grid, where the user can
' edit them, delete them or add a new entry to every listed room. FillReinList loads the shared
' table m_dtRein and hooks its change events. Those events and the grid's cell edits set one dirty
' flag, which switches the form between edit mode (Save and Cancel enabled) and add mode. Deletes
' and inserts run SQL at once and then reload the table. Edits wait in the DataTable until cmdSave
' writes them.
Imports ISH.XMLStructure
Imports System.Data.Common

Public Class ZuweiGrundRein

    ''' <summary>
    ''' Raum_Id is a comma-separated id list. FillReinList puts it as it is inside an IN (...)
    ''' clause, and cmdAddRein_Click splits it on commas.
    ''' </summary>
    Public Sub New(ByVal dslrooe As ISHDataSource, ByVal Raum_Id As String)
        InitializeComponent()

        m_dslrooe = dslrooe
        m_RaumId = Raum_Id

    End Sub
    Private m_dsLrooe As ISHDataSource
    Private m_dtRein As DataTable
    Private m_RaumId As String
    ''' <summary>
    ''' Pending-edit flag. The dtReinChanged setter writes it so that the buttons stay in step with
    ''' it.
    ''' </summary>
    Private m_dtReinChanged As Boolean = False


    Private Sub ZuweiGrundRein_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        dgGRein.AutoGenerateColumns = False
        FillReinList()

    End Sub

    ''' <summary>
    ''' Save and Cancel are enabled only while edits are pending. Add is disabled meanwhile, so a
    ''' reload cannot throw those edits away.
    ''' </summary>
    Private WriteOnly Property dtReinChanged() As Boolean
        Set(value As Boolean)
            m_dtReinChanged = value
            cmdSave.Enabled = value
            cmdCancel.Enabled = value
            cmdAddRein.Enabled = Not value
        End Set
    End Property

    Private Sub FillReinList()
        Try
            m_dsLrooe.OpenConnection()
            ' Each reload builds a new table, so the old one and the handlers attached to it are
            ' dropped first.
            If m_dtRein IsNot Nothing Then
                m_dtRein.Dispose()
                m_dtRein = Nothing
            End If
            Dim strSQL As String = "SELECT a.*,QRR_RAUM.TUERSNR,QRR_RAUM.RAUMBUCHNUMMER  FROM T_RAUM_GRUNDREINIGUNG a " & vbNewLine
            strSQL &= " left join QRR_RAUM on a.RAUM_ID = QRR_RAUM.RKV_ID " & vbNewLine
            ' For example, m_RaumId "5,7" produces "where raum_id in (5,7)".
            strSQL &= " where raum_id in (" & m_RaumId & ")"
            m_dtRein = m_dsLrooe.RunQuery(strSQL)
            dgGRein.DataSource = m_dtRein
            ' The handlers are attached after RunQuery has filled the table, so loading does not
            ' mark the form as changed.
            AddHandler m_dtRein.RowChanging, New DataRowChangeEventHandler(AddressOf dtReinRowChanging)
            AddHandler m_dtRein.RowDeleting, New DataRowChangeEventHandler(AddressOf dtReinRowDeleting)
            dtReinChanged = False
            m_dsLrooe.CloseConnection()
        Catch ex As Exception
            m_dsLrooe.CloseConnection()
            ' The grid shows the table that is left, none when the query failed.
            dgGRein.DataSource = m_dtRein
            MsgBox("Fehler beim Laden der Grundreinigungen!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    Private Sub dtReinRowChanging(sender As Object, e As DataRowChangeEventArgs)


        dtReinChanged = True
    End Sub

    ''' <summary>
    ''' A row deleted in the table counts as a pending change, like an edit.
    ''' </summary>
    Private Sub dtReinRowDeleting(sender As Object, e As DataRowChangeEventArgs)
        dtReinChanged = True
    End Sub

    Private Sub dgGRein_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgGRein.CellContentClick
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim row As DataGridViewRow = dgGRein.Rows(e.RowIndex)
                If dgGRein.Columns(e.ColumnIndex).Name = "colDelete" Then
                    ' Deleting reloads the table, so it waits until pending edits are saved or discarded.
                    If m_dtReinChanged Then
                        MsgBox("Bitte speichern oder verwerfen Sie zuerst Ihre Änderungen!", MsgBoxStyle.Exclamation, "Löschen...")
                    ElseIf MsgBox("Wollen Sie die Grundreinigung wirklich löschen? ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        Dim strSQL As String = "delete from T_RAUM_GRUNDREINIGUNG where id=@id"
                        m_dsLrooe.OpenConnection()
                        Dim cmd As DbCommand = m_dsLrooe.Connection.CreateCommand
                        cmd.CommandText = strSQL
                        ' The hidden colautoid cell supplies the record id that the DELETE
                        ' removes.
                        cmd.Parameters.Add(m_dsLrooe.GetNewParameter("id", row.Cells("colautoid").Value))
                        cmd.ExecuteNonQuery()
                        m_dsLrooe.CloseConnection()
                        MsgBox("Löschen erfolgreich.", MsgBoxStyle.Information)
                        FillReinList()
                    End If
                End If
            End If
        Catch ex As Exception
            m_dsLrooe.CloseConnection()
            MsgBox("Fehler beim Löschen der Daten. " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try

            m_dsLrooe.OpenConnection()

            Dim strSQL As String = "UPDATE T_RAUM_GRUNDREINIGUNG Set Datum=@datum, Beschreibung=@besch WHERE ID=@id"


            Dim cmd As IDbCommand = m_dsLrooe.Connection.CreateCommand

            ' Only rows in the Modified state produce an UPDATE, one command reused per row with
            ' fresh parameters.
            For Each oRow As DataRow In m_dtRein.Rows
                Select Case oRow.RowState
                    Case DataRowState.Modified

                        cmd.Parameters.Clear()
                        ' Datum is stored as text, and only its first 8 characters are written,
                        ' which matches the yyyyMMdd form used on insert. A shorter value makes
                        ' Substring throw, so the Catch runs. Rows already updated stay written,
                        ' and the table keeps its pending state.
                        cmd.Parameters.Add(m_dsLrooe.GetNewParameter("datum", oRow("datum").ToString.Substring(0, 8)))
                        cmd.Parameters.Add(m_dsLrooe.GetNewParameter("besch", oRow("beschreibung").ToString))
                        cmd.Parameters.Add(m_dsLrooe.GetNewParameter("id", oRow("id")))

                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()

                End Select
            Next
            cmd.Dispose()
            ' After AcceptChanges every row is Unchanged, so a second save sends nothing again.
            m_dtRein.AcceptChanges()
            dtReinChanged = False
            m_dsLrooe.CloseConnection()
        Catch ex As Exception
            m_dsLrooe.CloseConnection()
            MsgBox("Fehler beim Speichern der Änderungen!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' RejectChanges restores the loaded values. Clearing and resetting DataSource makes the
        ' grid bind again and show them.
        m_dtRein.RejectChanges()
        dgGRein.Refresh()
        dgGRein.DataSource = Nothing
        dgGRein.DataSource = m_dtRein
        dtReinChanged = False
    End Sub

    Private Sub cmdAddRein_Click(sender As Object, e As EventArgs) Handles cmdAddRein.Click
        Try

            m_dsLrooe.OpenConnection()
            ' One row is inserted per id, each with the current date as yyyyMMdd and the text from
            ' txtRein. Quotes are stripped first, so "'5','7'" inserts rows for 5 and 7.
            Dim arrRaumId As String() = m_RaumId.Split(","c)
            For Each sRaumId As String In arrRaumId
                Dim cmd As DbCommand = m_dsLrooe.Connection.CreateCommand
                cmd.CommandText = "INSERT INTO T_RAUM_GRUNDREINIGUNG (Datum,Beschreibung,Raum_ID) VALUES (@datum,@beschr,@raumid)"
                cmd.Parameters.Add(m_dsLrooe.GetNewParameter("Datum", Format(Now(), "yyyyMMdd")))
                cmd.Parameters.Add(m_dsLrooe.GetNewParameter("beschr", txtRein.Text))
                cmd.Parameters.Add(m_dsLrooe.GetNewParameter("raumid", sRaumId.Replace("'", "")))
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            Next
            m_dsLrooe.CloseConnection()
            MsgBox("Grundreinigung erfolgreich zugewiesen!", MsgBoxStyle.Information, "Grundreinigung zuweisen...")
            ' The reload shows the new rows and clears the flag.
            FillReinList()
        Catch ex As Exception
            m_dsLrooe.CloseConnection()
            MsgBox("Fehler beim Zuweisen der Grundreinigung!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    Private Sub txtRein_TextChanged(sender As Object, e As EventArgs) Handles txtRein.TextChanged
        ' Adding needs a description and no unsaved edits.
        cmdAddRein.Enabled = txtRein.Text.Length > 0 AndAlso Not m_dtReinChanged
    End Sub

    ''' <summary>
    ''' This event is raised only by the Close button, with e as Nothing. What happens next is up to
    ''' the host.
    ''' </summary>
    Public Event Closing(sender As Object, e As EventArgs)
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        RaiseEvent Closing(Me, Nothing)
    End Sub

    ''' <summary>
    ''' This marks the form as changed as soon as a cell value changes, before RowChanging fires
    ''' when the row is committed.
    ''' </summary>
    Private Sub dgGRein_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgGRein.CellValueChanged
        dtReinChanged = True
    End Sub
End Class
