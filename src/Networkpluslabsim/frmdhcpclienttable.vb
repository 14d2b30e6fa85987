' Shows a table of DHCP clients. On load it puts the local IP for the device named by deviceused
' into a label, then fills a grid from PC records set to automatic addressing; both queries use
' the shared connection con, which must already be open.
Imports System.Data.OleDb

Public Class frmdhcpclienttable

    Private Sub frmdhcpclienttable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cmd As New OleDb.OleDbCommand("select localip_add,hostname from accpoint_setup_autoconfdhcp where hostname=? ", con)
        cmd.Parameters.AddWithValue("@hostname", deviceused & "")
        Dim ds As OleDbDataReader = cmd.ExecuteReader
        ' With no matching row the label keeps its designer text; otherwise only the first row is
        ' used.
        If ds.HasRows = True Then
            ds.Read()
            lbldhcpservadd.Text = (ds(0))
        End If
        ds.Close()


        disp_dhcptable()
    End Sub

    Private Sub disp_dhcptable()

        Dim rowIndex As Integer = 0
        datagrddhcpclienttable.Rows.Clear()
        ' Rows whose address is 'UA' are skipped.
        Dim cmd As New OleDb.OleDbCommand("select hostname,ipadd,macaddr from pcipv4prop where ipadd<>'UA' and ipautomatic=yes", con)
        Dim ds As OleDbDataReader = cmd.ExecuteReader
        If ds.HasRows = True Then

            While ds.Read()
                datagrddhcpclienttable.Rows.Add()
                datagrddhcpclienttable.Rows(rowIndex).Cells(0).Value = ds(0)
                datagrddhcpclienttable.Rows(rowIndex).Cells(1).Value = ds(1)
                datagrddhcpclienttable.Rows(rowIndex).Cells(2).Value = ds(2)
                ' The fourth column always gets a placeholder dash.
                datagrddhcpclienttable.Rows(rowIndex).Cells(3).Value = "-"
                datagrddhcpclienttable.Rows(rowIndex).DefaultCellStyle.Font = _
                                  New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                rowIndex += 1
            End While
        End If
        ds.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
