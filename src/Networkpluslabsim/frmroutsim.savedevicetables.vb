' Saves the simulator's database tables to a text configuration stream and reloads a saved
' configuration file. Each save routine takes an already-open StreamWriter, writes a section
' header line, runs SELECT * over one table through the shared connection con, and writes every
' column of every row on its own line, ending each row with an EOR line. The BGP routine instead
' writes a sorted join, with bracketed lines for its first two columns and no EOR. The save
' routines write only to the writer passed in, so the caller decides the section order and when
' the file is opened and closed. The load button handler resets lab and layout state and clears
' tables, then calls the file-reading routines in a fixed sequence while stepping a progress bar
' up to its maximum.
Imports System.Data.OleDb
Imports System.Math
Imports System.IO

Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ' put steps in an array to display
    ' input and output boxes
    ''' <summary>
    ''' Writes the "nat device" section. It is a header line, then each row's column values one per
    ''' line in table column order, each row closed by an "EOR" line. No column names are stored, so
    ''' the record layout depends on the table's column count and order.
    ''' </summary>
    Private Sub save_NATdevtblinfotofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("nat device")

        Dim rsnat As OleDbDataReader
        ' The table name is read from tbl_nat_dev when the command text is built, so this section
        ' holds whichever table that variable names at call time; with no ORDER BY, rows are
        ' written in the order the provider returns them.
        Dim cmdnat As OleDbCommand = New OleDbCommand(("SELECT * FROM " & tbl_nat_dev & " "), con)
        Dim tempval2 As String
        Dim inttbllargerequal = 0

        rsnat = cmdnat.ExecuteReader()
        ' An empty table writes nothing after the header, so the section is then just the header
        ' line, directly followed by whatever the caller writes next.
        While rsnat.Read()
            Dim intnumdevnat As Integer
            ' FieldCount is the same for every row of one reader, so every record in this section
            ' spans the same number of lines.
            intnumdevnat = rsnat.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdevnat - 1)

                tempval2 = ""
                If (CStr(rsnat.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsnat.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsnat.Close()
    End Sub
    ''' <summary>
    ''' Writes the nat mapping section in the same row layout as the nat device section, taking its
    ''' table name from tbl_nat_inout instead of a fixed name.
    ''' </summary>
    Private Sub save_NATmaptblinfotofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("nat mapping")
        Dim rsnatmap As OleDbDataReader
        Dim cmdnatmap As OleDbCommand = New OleDbCommand(("SELECT * FROM " & tbl_nat_inout & " "), con)
        Dim tempval2 As String


        rsnatmap = cmdnatmap.ExecuteReader()
        ' The counter is set back to 0 at the start of each row, so this initial value is not
        ' carried from one row to the next.
        Dim inttbllargerequal = 0
        While rsnatmap.Read()
            Dim intnumdevnat As Integer
            intnumdevnat = rsnatmap.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdevnat - 1)

                tempval2 = ""
                If (CStr(rsnatmap.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsnatmap.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsnatmap.Close()

    End Sub
    ''' <summary>
    ''' Writes the Access list section from the fixed table access_list, with one value line per
    ''' column and an EOR line after each row.
    ''' </summary>
    Private Sub save_accesslisttblinfo(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("Access list")
        Dim rsacl As OleDbDataReader
        Dim cmdacl As OleDbCommand = New OleDbCommand(("SELECT * FROM access_list"), con)
        Dim tempval2 As String


        rsacl = cmdacl.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsacl.Read()
            Dim intnumdevacl As Integer
            intnumdevacl = rsacl.FieldCount
            inttbllargerequal = 0

            ' The loop runs from 0 to FieldCount - 1 inclusive; a table with 5 columns writes
            ' indexes 0 through 4, which is five value lines plus EOR per row.
            While inttbllargerequal <= (intnumdevacl - 1)

                tempval2 = ""
                If (CStr(rsacl.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsacl.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsacl.Close()
    End Sub
    ''' <summary>
    ''' Writes the Extended Access list section from the fixed table Ext_Aclist in the same per-row
    ''' layout, so adding or removing a column in that table changes the number of lines per record
    ''' in files saved afterwards.
    ''' </summary>
    Private Sub save_extaccesslisttblinfo(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("Extended Access list")
        Dim rsaclext As OleDbDataReader
        Dim cmdaclext As OleDbCommand = New OleDbCommand(("SELECT * FROM Ext_Aclist"), con)
        Dim tempval2 As String

        rsaclext = cmdaclext.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsaclext.Read()
            Dim intnumdevaclext As Integer
            intnumdevaclext = rsaclext.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdevaclext - 1)

                tempval2 = ""
                If (CStr(rsaclext.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsaclext.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsaclext.Close()
    End Sub
    ''' <summary>
    ''' Writes the MAC-Address Information section, whose rows are read from the ARP table, one line
    ''' per column with EOR after each row.
    ''' </summary>
    Private Sub save_arptbl_macaddtofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("MAC-Address Information")
        Dim rsarp As OleDbDataReader
        Dim cmdarp As OleDbCommand = New OleDbCommand(("select * from ARP"), con)
        Dim tempval2 As String
        Dim ind As Integer

        rsarp = cmdarp.ExecuteReader()

        While rsarp.Read()
            Dim intnumdevarp As Integer
            intnumdevarp = rsarp.FieldCount
            ' ind is reset for each row, so every row starts again at column 0.
            ind = 0

            While ind <= (intnumdevarp - 1)

                tempval2 = ""
                If (CStr(rsarp.Item(ind)) <> "") Then
                    tempval2 = rsarp.Item(ind)
                End If
                sw.WriteLine(tempval2)
                ind = ind + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsarp.Close()
    End Sub
    ''' <summary>
    ''' Writes the IPV6-Information section from IPV_Info, each record being its column values in
    ''' table order followed by EOR.
    ''' </summary>
    Private Sub save_ipv6tblinfotofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("IPV6-Information")
        Dim rsipv6 As OleDbDataReader
        Dim cmdipv6 As OleDbCommand = New OleDbCommand(("select * from IPV_Info"), con)
        Dim tempval2 As String


        rsipv6 = cmdipv6.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsipv6.Read()
            Dim intnumdevipv6 As Integer
            intnumdevipv6 = rsipv6.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdevipv6 - 1)

                tempval2 = ""
                If (CStr(rsipv6.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsipv6.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsipv6.Close()
    End Sub
    ''' <summary>
    ''' Writes the DHCP-Information section from dhcp_info_tbl; this section is separate from the
    ''' dhcpserverparameters section, which reads dhcpserver_tbl.
    ''' </summary>
    Private Sub save_dhcptblinfotofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("DHCP-Information")
        Dim rsdhcp As OleDbDataReader
        Dim cmddhcp As OleDbCommand = New OleDbCommand(("select * from dhcp_info_tbl"), con)
        Dim tempval2 As String


        rsdhcp = cmddhcp.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsdhcp.Read()
            Dim intnumdevdhcp As Integer
            intnumdevdhcp = rsdhcp.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdevdhcp - 1)

                tempval2 = ""
                If (CStr(rsdhcp.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsdhcp.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsdhcp.Close()
    End Sub
    ''' <summary>
    ''' Writes the bgp information section from an inner join of the tables named by bgpdevtbl and
    ''' bgpiptbl, matching dev_no to ref and sorting by ref. Rows sharing a ref value are therefore
    ''' written together, and rows with no match in the other table are not written at all.
    ''' </summary>
    Private Sub save_bgptblinfotofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("<bgp information>")
        Dim rsbgp As OleDbDataReader
        Dim cmdbgp As OleDbCommand = New OleDbCommand(("SELECT * FROM " & bgpdevtbl & " " & "INNER JOIN " & bgpiptbl & " " & "ON [" & bgpdevtbl & "].[dev_no]=[" & bgpiptbl & "].[ref] order by [" & bgpiptbl & "].[ref] "), con)
        Dim tempval2 As String

        rsbgp = cmdbgp.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsbgp.Read()
            Dim intnumdevbgp As Integer
            Dim devnument As String
            ' SELECT * over a join returns the columns of both tables, so the number of lines per
            ' row is the sum of both tables' column counts.
            intnumdevbgp = rsbgp.FieldCount

            'devnum entry
            devnument = CStr(rsbgp.Item(0))
            ' Only columns 0 and 1 of the joined row are wrapped in angle brackets; a row whose
            ' first two columns are 3 and R2 starts with the lines <3> and <R2>.
            devnument = "<" & devnument & ">"
            sw.WriteLine(devnument)

            ' device hostname
            devnument = CStr(rsbgp.Item(1))
            devnument = "<" & devnument & ">"
            sw.WriteLine(devnument)

            ' Starting at 2 skips the two bracketed columns so they are not written a second time;
            ' the remaining columns follow as plain lines.
            inttbllargerequal = 2
            While inttbllargerequal <= (intnumdevbgp - 1)

                tempval2 = ""
                If (CStr(rsbgp.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsbgp.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
        End While
        ' Unlike the other sections, no EOR line follows a BGP row, so the next row begins
        ' directly with its bracketed lines and a reader has to count columns to find where a row
        ' ends.
        rsbgp.Close()
    End Sub
    ''' <summary>
    ''' Writes the BGPneg-Information section from bgp_negtbl as plain records ended by EOR, without
    ''' the bracketed lines used in the bgp information section.
    ''' </summary>
    Private Sub save_bgpnegtblinfotofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("BGPneg-Information")
        Dim rsbgpneg As OleDbDataReader
        Dim cmdbgpneg As OleDbCommand = New OleDbCommand(("select * from bgp_negtbl"), con)
        Dim tempval2 As String


        rsbgpneg = cmdbgpneg.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsbgpneg.Read()
            Dim intnumdevbgpneg As Integer
            intnumdevbgpneg = rsbgpneg.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdevbgpneg - 1)

                tempval2 = ""
                If (CStr(rsbgpneg.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsbgpneg.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsbgpneg.Close()
    End Sub
    ''' <summary>
    ''' Writes the route_redist_information section from redist_tbl in the standard
    ''' one-line-per-column layout.
    ''' </summary>
    Private Sub save_routeredist_tblinfotofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("route_redist_information")
        Dim rsroutedist As OleDbDataReader
        Dim cmdroutedist As OleDbCommand = New OleDbCommand(("select * from redist_tbl"), con)
        Dim tempval2 As String


        rsroutedist = cmdroutedist.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsroutedist.Read()
            Dim intnumdevroutedist As Integer
            intnumdevroutedist = rsroutedist.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdevroutedist - 1)

                tempval2 = ""
                If (CStr(rsroutedist.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsroutedist.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsroutedist.Close()
    End Sub
    ''' <summary>
    ''' Writes the device_coordinates section from the devicenames table.
    ''' </summary>
    Private Sub save_devcoordinfotofile(ByVal sw As System.IO.StreamWriter)
        Dim rsdevcoord As OleDbDataReader
        Dim cmdrdevcoord As OleDbCommand
        Dim tempval2 As String
        Dim inttbllargerequal As Integer

        sw.WriteLine("device_coordinates")

        ' Rows are saved only when gblnopenexp is True; the header above is written before this
        ' test, so when it is False the section still appears but consists of the header line
        ' alone.
        If gblnopenexp Then
            cmdrdevcoord = New OleDbCommand(("select * from devicenames"), con)

            rsdevcoord = cmdrdevcoord.ExecuteReader()
            inttbllargerequal = 0
            While rsdevcoord.Read()
                Dim intnumdevroutedist As Integer
                intnumdevroutedist = rsdevcoord.FieldCount
                inttbllargerequal = 0
                While inttbllargerequal <= (intnumdevroutedist - 1)
                    tempval2 = ""
                    If (CStr(rsdevcoord.Item(inttbllargerequal)) <> "") Then
                        tempval2 = rsdevcoord.Item(inttbllargerequal)
                    End If
                    sw.WriteLine(tempval2)
                    inttbllargerequal = inttbllargerequal + 1
                End While
                sw.WriteLine("EOR")
            End While
            rsdevcoord.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the eigrp_asnum section from the table of the same name, one value line per column
    ''' and EOR after each row.
    ''' </summary>
    Private Sub save_eigrpasnumtofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("eigrp_asnum")
        Dim rseigrpasnum As OleDbDataReader
        Dim tempval2 As String
        Dim ind As Integer

        Dim cmdeigrpasnum As OleDbCommand = New OleDbCommand(("select * from eigrp_asnum"), con)
        rseigrpasnum = cmdeigrpasnum.ExecuteReader()

        While rseigrpasnum.Read()
            Dim intnumdeveigrpasnum As Integer
            intnumdeveigrpasnum = rseigrpasnum.FieldCount
            ind = 0

            While ind <= (intnumdeveigrpasnum - 1)

                tempval2 = ""
                If (CStr(rseigrpasnum.Item(ind)) <> "") Then
                    tempval2 = rseigrpasnum.Item(ind)
                End If
                sw.WriteLine(tempval2)
                ind = ind + 1
            End While
            sw.WriteLine("EOR")
        End While
        rseigrpasnum.Close()
    End Sub
    ''' <summary>
    ''' Writes the dev_conntype section from the table of the same name, in the same record layout
    ''' as the eigrp_asnum section.
    ''' </summary>
    Private Sub save_devconntypetofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("dev_conntype")
        Dim rsdevconntype As OleDbDataReader
        Dim tempval As String
        Dim ind As Integer

        Dim cmddevconntype As OleDbCommand = New OleDbCommand(("select * from dev_conntype"), con)
        rsdevconntype = cmddevconntype.ExecuteReader()


        While rsdevconntype.Read()
            Dim intnumdevdevconntype As Integer
            intnumdevdevconntype = rsdevconntype.FieldCount
            ind = 0

            While ind <= (intnumdevdevconntype - 1)

                tempval = ""
                If (CStr(rsdevconntype.Item(ind)) <> "") Then
                    tempval = rsdevconntype.Item(ind)
                End If
                sw.WriteLine(tempval)
                ind = ind + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsdevconntype.Close()

    End Sub
    ''' <summary>
    ''' Writes the image_coordinates section as its header plus exactly one line, the current value
    ''' of expfilepath; no table is read and no EOR is written, so this section is always two lines
    ''' long.
    ''' </summary>
    Private Sub save_imagecoordinatestofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("image_coordinates")

        sw.WriteLine(expfilepath)
    End Sub
    ''' <summary>
    ''' Writes the nat pool section from nat_pool, saved under its own header, apart from the nat
    ''' device and nat mapping sections.
    ''' </summary>
    Private Sub save_natpooltblinfotofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("nat pool")
        Dim rsnatpool As OleDbDataReader
        Dim cmdnatpool As OleDbCommand = New OleDbCommand(("SELECT * FROM nat_pool"), con)
        Dim tempval2 As String

        rsnatpool = cmdnatpool.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsnatpool.Read()
            Dim intnumdevnatpool As Integer
            intnumdevnatpool = rsnatpool.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdevnatpool - 1)

                tempval2 = ""
                If (CStr(rsnatpool.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsnatpool.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsnatpool.Close()

    End Sub
    ''' <summary>
    ''' Writes the pcipv4prop section from the pcipv4prop table in the standard record layout.
    ''' </summary>
    Private Sub save_pcipv4det_tofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("pcipv4prop")
        Dim rspcipv4prop As OleDbDataReader
        Dim cmdpcipv4prop As OleDbCommand = New OleDbCommand(("SELECT * FROM pcipv4prop"), con)
        Dim tempval2 As String

        rspcipv4prop = cmdpcipv4prop.ExecuteReader()
        Dim inttbllargerequal = 0
        While rspcipv4prop.Read()
            Dim intnumpcipv4prop As Integer
            intnumpcipv4prop = rspcipv4prop.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumpcipv4prop - 1)

                tempval2 = ""
                If (CStr(rspcipv4prop.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rspcipv4prop.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rspcipv4prop.Close()
    End Sub
    ''' <summary>
    ''' Writes the pcipv4wirelessprop section, whose rows come from pcwirelessconf, so the header
    ''' text and the table name differ here.
    ''' </summary>
    Private Sub save_pcwirelessdet_tofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("pcipv4wirelessprop")
        Dim rspcipv4wireless As OleDbDataReader
        Dim cmdpcipv4wireless As OleDbCommand = New OleDbCommand(("SELECT * FROM pcwirelessconf"), con)
        Dim tempval2 As String

        rspcipv4wireless = cmdpcipv4wireless.ExecuteReader()
        Dim inttbllargerequal = 0
        While rspcipv4wireless.Read()
            Dim intnumpcipv4wireless As Integer
            intnumpcipv4wireless = rspcipv4wireless.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumpcipv4wireless - 1)

                tempval2 = ""
                If (CStr(rspcipv4wireless.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rspcipv4wireless.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rspcipv4wireless.Close()
    End Sub
    ''' <summary>
    ''' Writes the accpointautoconfdhcp section from accpoint_setup_autoconfdhcp, one value line per
    ''' column and EOR per row.
    ''' </summary>
    Private Sub save_accpointautoconfdhcp_tofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("accpointautoconfdhcp")
        Dim rsaccpointautoconfdhcp As OleDbDataReader
        Dim cmdaccpointautoconfdhcp As OleDbCommand = New OleDbCommand(("SELECT * FROM accpoint_setup_autoconfdhcp"), con)
        Dim tempval2 As String

        rsaccpointautoconfdhcp = cmdaccpointautoconfdhcp.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsaccpointautoconfdhcp.Read()
            Dim intnumaccpointautoconfdhcp As Integer
            intnumaccpointautoconfdhcp = rsaccpointautoconfdhcp.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumaccpointautoconfdhcp - 1)

                tempval2 = ""
                If (CStr(rsaccpointautoconfdhcp.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsaccpointautoconfdhcp.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsaccpointautoconfdhcp.Close()
    End Sub
    ''' <summary>
    ''' Writes the accpointstaticip section from accpoint_setup_staticip; the command is created
    ''' after the declarations, but the output layout matches the other sections.
    ''' </summary>
    Private Sub save_accpointstaticip_tofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("accpointstaticip")
        Dim rsaccpointstaticip As OleDbDataReader
        Dim cmdaccpointstaticip As OleDbCommand
        Dim tempval2 As String
        Dim inttbllargerequal As Integer
        cmdaccpointstaticip = New OleDbCommand(("SELECT * FROM accpoint_setup_staticip"), con)
        rsaccpointstaticip = cmdaccpointstaticip.ExecuteReader()
        inttbllargerequal = 0
        While rsaccpointstaticip.Read()
            Dim intnumaccpointstaticip As Integer
            intnumaccpointstaticip = rsaccpointstaticip.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumaccpointstaticip - 1)

                tempval2 = ""
                If (CStr(rsaccpointstaticip.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsaccpointstaticip.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsaccpointstaticip.Close()
    End Sub
    ''' <summary>
    ''' Writes the accpointwireless section from accpoint_wireless in the standard layout.
    ''' </summary>
    Private Sub save_accpointwirelessconf_tofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("accpointwireless")
        Dim rsaccpointwire As OleDbDataReader
        Dim cmdaccpointwire As OleDbCommand = New OleDbCommand(("SELECT * FROM accpoint_wireless"), con)
        Dim tempval2 As String

        rsaccpointwire = cmdaccpointwire.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsaccpointwire.Read()
            Dim intnumaccpointwire As Integer
            intnumaccpointwire = rsaccpointwire.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumaccpointwire - 1)

                tempval2 = ""
                If (CStr(rsaccpointwire.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsaccpointwire.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsaccpointwire.Close()
    End Sub
    ''' <summary>
    ''' Writes the dhcpserverparameters section from dhcpserver_tbl, one value line per column and
    ''' EOR per row.
    ''' </summary>
    Private Sub save_dhcpserverparameters_tofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("dhcpserverparameters")
        Dim rsdhcpserver As OleDbDataReader
        Dim cmddhcpserver As OleDbCommand = New OleDbCommand(("SELECT * FROM dhcpserver_tbl"), con)
        Dim tempval2 As String


        rsdhcpserver = cmddhcpserver.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsdhcpserver.Read()
            Dim intnumdevdhcpserver As Integer
            intnumdevdhcpserver = rsdhcpserver.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdevdhcpserver - 1)

                tempval2 = ""
                If (CStr(rsdhcpserver.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsdhcpserver.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsdhcpserver.Close()
    End Sub
    ''' <summary>
    ''' Writes the dhcpuserlogin section from dhcp_userlogin; every column is written as stored,
    ''' with no column skipped or altered.
    ''' </summary>
    Private Sub save_dhcpuserlogin_tofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("dhcpuserlogin")
        Dim rsdhcpuserlogin As OleDbDataReader
        Dim cmddhcpuserlogin As OleDbCommand = New OleDbCommand(("SELECT * FROM dhcp_userlogin"), con)
        Dim tempval2 As String


        rsdhcpuserlogin = cmddhcpuserlogin.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsdhcpuserlogin.Read()
            Dim intnumdhcpuserlogin As Integer
            intnumdhcpuserlogin = rsdhcpuserlogin.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumdhcpuserlogin - 1)

                tempval2 = ""
                If (CStr(rsdhcpuserlogin.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsdhcpuserlogin.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsdhcpuserlogin.Close()
    End Sub
    ''' <summary>
    ''' Writes the accpointmacfilter section from accpoint_macfilter, each row ended by EOR.
    ''' </summary>
    Private Sub save_accpointmacfilter_tofile(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("accpointmacfilter")
        Dim rsaccpointmacfilter As OleDbDataReader
        Dim cmdaccpointmacfilter As OleDbCommand = New OleDbCommand(("SELECT * FROM accpoint_macfilter"), con)
        Dim tempval2 As String


        rsaccpointmacfilter = cmdaccpointmacfilter.ExecuteReader()
        Dim inttbllargerequal = 0
        While rsaccpointmacfilter.Read()
            Dim intnumaccpointmacfilter As Integer
            intnumaccpointmacfilter = rsaccpointmacfilter.FieldCount
            inttbllargerequal = 0

            While inttbllargerequal <= (intnumaccpointmacfilter - 1)

                tempval2 = ""
                If (CStr(rsaccpointmacfilter.Item(inttbllargerequal)) <> "") Then
                    tempval2 = rsaccpointmacfilter.Item(inttbllargerequal)
                End If
                sw.WriteLine(tempval2)
                inttbllargerequal = inttbllargerequal + 1
            End While
            sw.WriteLine("EOR")
        End While
        rsaccpointmacfilter.Close()
    End Sub
    ''' <summary>
    ''' Loads a configuration file chosen through fetch_configuration_filename. It first clears lab
    ''' progress, step controls and tables, then calls the per-section load routines in a fixed
    ''' order while the progress bar tracks each step.
    ''' </summary>
    Private Sub cmdloadconfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdloadconfig.Click
        Dim strfilename As String = fetch_configuration_filename()
        ' intprogress is the only value assigned to ProgressBar1.Value in this handler, and it
        ' only ever grows by 10 per step.
        Dim intprogress As Integer = 10

        ' When blnisfrunning is True nothing is loaded; the user is asked to close the open forms
        ' instead.
        If Not blnisfrunning Then
            ' An empty file name skips all loading, but the diagram call, console focus and
            ' progress bar hiding after this block still run.
            If strfilename <> "" Then
                ' The flag is cleared before loading, so a True value at the end of this block can
                ' only have been set during this load.
                Modsaveconf.blnfncopy = False
                ' Lab completion, success and step index are reset so the loaded configuration
                ' starts with no lab progress recorded.
                gintlabcomplete = 0
                gblnlabsuccess = False
                gintlabind = 0
                lbllabsteps.Visible = False
                ' Hides the increment and lab step text boxes, from index 0 up to UBound - 1 of
                ' each array.
                For ind As Integer = 0 To UBound(txtincsteps, 1) - 1
                    txtincsteps(ind).Visible = False
                Next
                For ind As Integer = 0 To UBound(txtlabsteps, 1) - 1
                    txtlabsteps(ind).Visible = False
                Next
                ' After the settings that follow, row 5 is collapsed to a 0 percent height and row
                ' 4 is a fixed 14-pixel row for the rest of the load.
                TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Percent
                TableLayoutPanel1.RowStyles(4).Height = 0
                TableLayoutPanel1.RowStyles(5).SizeType = SizeType.Percent
                TableLayoutPanel1.RowStyles(5).Height = 0
                TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Absolute
                TableLayoutPanel1.RowStyles(4).Height = 14
                Panel1.BorderStyle = BorderStyle.None
                butreset.Visible = False
                butnext.Visible = False
                TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Percent
                TableLayoutPanel1.RowStyles(4).Height = 0
                TableLayoutPanel1.RowStyles(5).SizeType = SizeType.Percent
                TableLayoutPanel1.RowStyles(5).Height = 0
                TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Absolute
                TableLayoutPanel1.RowStyles(4).Height = 14

                ' Starting at 10, there are 29 increments of 10 below, so the last one sets Value
                ' to exactly 300, the Maximum. Adding a step without raising Maximum would push
                ' Value past 300, which ProgressBar rejects with an exception.
                ProgressBar1.Visible = True
                ProgressBar1.Minimum = 0
                ProgressBar1.Maximum = 300
                ProgressBar1.Value = intprogress

                ' Runs before every statement below that builds SQL from a table-name variable,
                ' such as the DELETE on frmaptble.
                assigntblnameto_variable()
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                ' net_des is emptied and the tables cleared before anything is read, so values
                ' left from the previous configuration are not mixed with the loaded ones.
                net_des = ""
                clearthetable_entries()
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                ' Removes every row of the table named by frmaptble; DELETE * is the Access SQL
                ' form accepted through the OleDb provider.
                Dim cmddel As OleDbCommand = New OleDbCommand(" DELETE * from " & frmaptble, con)
                cmddel.ExecuteNonQuery()
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                insertinto_routervariablestable()
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                delcolumn()
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                ' openfile receives the file name first; each routine after it is handed the same
                ' file name again.
                openfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                device_id_populate()
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                fetchthedevusedandind()
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                net_des_fromfile(strfilename)
                vlanadd_fromfile(strfilename)
                macadd_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                port_security_fromfile(strfilename)
                framemap_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                rempcswitchfrom_inttbl()
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                intdev_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                intdet_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                vlink_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                ' From here through accpointmacfilterfromfile, the calls for sections written by
                ' the save routines above come in the same order those routines are declared in
                ' this class.
                nat_device_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                natmap_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                acclist_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                ExtAclistfromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                mac_add_from_fileforrouter(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                IPv6info_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                DHCPinfo_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                ' These two increments have no load call between them; they still count toward the
                ' 29 steps that bring the bar to 300.
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                routeredistinfo_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                devcoordinates_fromconfigfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                eigrpasnum_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                deviceconntype_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                exppathfromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                natpool_fromfile(strfilename)
                intprogress = intprogress + 10
                ProgressBar1.Value = intprogress
                pcipv4propfromfile(strfilename)
                pcipv4wirelesspropfromfile(strfilename)
                accpointautoconfdhcpfromfile(strfilename)
                accpointstaticipfromfile(strfilename)
                accpointwirelessfromfile(strfilename)
                dhcpserverparametersfromfile(strfilename)
                dhcpserveruserloginfromfile(strfilename)
                accpointmacfilterfromfile(strfilename)
                ' These two calls come after every file read, so they work on the tables as
                ' loaded.
                procto_loadethiplist_table()
                add_sw_riplist()
                ' When set, running-configuration details are fetched once and the flag is
                ' cleared, so the next load also starts with it False.
                If Modsaveconf.blnfncopy Then
                    fetch_runningconfigdetails()
                    Modsaveconf.blnfncopy = False
                End If
            End If
            ' proctoloadnetdgm runs whenever blnisfrunning is False, including when no file was
            ' chosen.
            proctoloadnetdgm()
            txtconsole.Focus()
            ' The bar is hidden and row 4 is collapsed back to 0 percent, undoing the 14-pixel row
            ' set before loading.
            ProgressBar1.Visible = False
            TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Percent
            TableLayoutPanel1.RowStyles(4).Height = 0
        Else
            MsgBox("Please close all the opened forms", MsgBoxStyle.OkOnly)
        End If
    End Sub

End Class
