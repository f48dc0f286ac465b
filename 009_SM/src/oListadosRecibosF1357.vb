Imports LansaLin
Imports BrimeLin

''' <summary>
''' Builds the printable income-tax withholding receipt from stored settlements. It has only a
''' shared method and keeps no state between calls.
''' </summary>
Public Class oListadosRecibosF1357
    ''' <summary>
    ''' Builds one F1357 receipt for each stored income-tax settlement that matches a selected row
    ''' (year, month, payroll run and employee). The settlement must already be stored, because no
    ''' tax figure is calculated here. The caller owns the returned report.
    ''' </summary>
    Public Shared Function Reporte(ByVal dtLegajos As DataSetReciboF1357.PARAMETRO_LEGAJOSDataTable) As crReciboF1357

        ' The report is bound to this typed data set. LEGAJOS gets one header row per settlement
        ' found. F1357 gets 74 lines per settlement, split into four groups.
        Dim ds As New DataSetReciboF1357
        ' One table collects the rows of every query. Each Fill appends to it, and the columns
        ' come from the first query that runs. With an empty dtLegajos it keeps no columns and no
        ' rows. The report is then bound to an empty data set and still receives its parameters.
        Dim dtLiquidaciones As New DataTable
        ' dt is the Rows collection of dtLiquidaciones, taken while the table is still empty. It
        ' is the same live collection object, not a snapshot. Every row that Fill appends later
        ' shows through dt, so the second loop can index it directly without reading
        ' dtLiquidaciones.Rows again.
        Dim dt As DataRowCollection = dtLiquidaciones.Rows
        ' Only dtLegajos drives the queries, indexed from 0 to Count minus 1. When Count is 0 the
        ' body never runs, no connection is opened, no query is sent, and the method goes straight
        ' to binding an empty data set.
        For i As Integer = 0 To dtLegajos.Count - 1
            ' There is one query and one adapter per selected row, and the four keys go in as
            ' parameters. A key with no stored settlement adds nothing, so that employee gets no
            ' receipt and no error is raised. If a key matches several stored rows, or dtLegajos
            ' repeats a key, every row fetched becomes a separate receipt.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LIQUIDACIONES_RECIBOS_GANANCIAS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                ' Reading a typed column property throws a StrongTypingException when that cell
                ' holds DBNull, so a selected row with an empty key ends the whole method before
                ' its query is sent. AddWithValue takes the SQL parameter type from the .NET type
                ' of the value it is given.
                da.SelectCommand.Parameters.AddWithValue("@ANIO", dtLegajos(i).ANIO)
                ' Each adapter has its own SelectCommand and parameter collection, so the four
                ' parameters are bound afresh for every selected row and nothing carries over from
                ' the previous iteration's query.
                da.SelectCommand.Parameters.AddWithValue("@MES", dtLegajos(i).MES)
                ' The payroll run is part of the filter, so a stored settlement for the same
                ' employee, year and month but under another run is not fetched for this selected
                ' row.
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", dtLegajos(i).LIQUIDACION)
                ' The WHERE clause joins the four conditions with AND, so a row is fetched only
                ' when year, month, payroll run and employee all match; a stored row that matches
                ' three of them is left out.
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", dtLegajos(i).LEGAJO)
                ' Fill opens and closes the connection itself, and the Using block disposes the
                ' adapter once its rows are in the table.
                da.Fill(dtLiquidaciones)
            End Using
        Next

        ' This loop walks the fetched settlement rows, not dtLegajos. Receipts follow the order of
        ' the selected rows and, within each, the order the query returned.
        For i As Integer = 0 To dt.Count - 1
            ' The employee number comes from the fetched row. The name and CUIL lookups therefore
            ' use the same employee as the header and its lines.
            Dim lLEGAJO As Long = dt(i)("LEGAJO")
            '
            ' Datos personales
            '
            Dim dr As DataSetReciboF1357.LEGAJOSRow
            ' NewLEGAJOSRow returns a detached row that already has the table's columns. It only
            ' becomes part of ds.LEGAJOS when AddLEGAJOSRow runs further down, so the fields below
            ' can be set in any order.
            dr = ds.LEGAJOS.NewLEGAJOSRow

            ' Each value is read from the fetched row as Object and converted when it is assigned
            ' to the typed property. A cell that cannot be converted to that column's type throws
            ' here, which aborts the whole report and not just this receipt.
            dr.LEGAJO = dt(i)("LEGAJO")
            ' Because the query matched year and month exactly, the values copied here equal the
            ' ones in the selected row that produced this settlement.
            dr.ANIO = dt(i)("ANIO")
            dr.MES = dt(i)("MES")
            ' These four header fields are the same key the query filtered on, so the header
            ' always shows the year, month, run and employee its settlement was fetched by.
            dr.LIQUIDACION = dt(i)("LIQUIDACION")
            ' Name and CUIL are looked up once per settlement. An employee selected for several
            ' runs is looked up once for each run.
            dr.NOMBRE = oLEGAJOS.SELECT_NOMBRE(lLEGAJO)
            ' The name and CUIL come from two independent calls with the same employee number, and
            ' the header stores whatever each returns; nothing here compares them with the
            ' settlement's own columns.
            dr.CUIL = oLEGAJOS.SELECT_CUIL(lLEGAJO)

            ' The header row is added before any of its lines. Every F1357 row below copies ANIO,
            ' MES, LIQUIDACION and LEGAJO from this row, and those four values tie each line to
            ' its employee header.
            ds.LEGAJOS.AddLEGAJOSRow(dr)

            ' dr2 is one variable reused for all 74 lines of a settlement. Every block starts with
            ' NewF1357Row. A block that skipped it would change the row already added, and its
            ' AddF1357Row would then throw because that row already belongs to the table.
            Dim dr2 As DataSetReciboF1357.F1357Row

            ' For the fetched row at index k, this first line gets RENGLON 74 × k + 1. The third
            ' settlement (k = 2) therefore starts at 149, and each later block adds one.
            dr2 = ds.F1357.NewF1357Row
            ' RENGLON is one running counter over the whole F1357 table, not a counter per
            ' employee. It is read before the row is added, so the first line is 1. Each
            ' settlement adds 74 lines, so the second employee's first line is 75. Inserting or
            ' removing a block shifts the number of every later line and every later employee.
            dr2.RENGLON = ds.F1357.Count + 1
            ' The key is copied from the header row, whose values were already converted to the
            ' typed columns. Header and lines therefore hold identical values even when the
            ' fetched cell had another type.
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            ' LEGAJO is the last of the four key fields copied in every block; a line that left
            ' any of them unset would not carry the same key as its header row.
            dr2.LEGAJO = dr.LEGAJO
            ' Group 1 has 32 lines: 18 paid by this employer (subgroup 1), 11 from other employers
            ' (subgroup 2) and 3 totals (subgroup 3).
            dr2.NUMERO_GRUPO = "1"
            ' Group and subgroup headings are written out as literal text on every line rather
            ' than looked up. Renaming a heading means editing each block of that group, all 32 of
            ' them for group 1.
            dr2.GRUPO = "REMUNERACIONES"
            ' NUMERO_GRUPO and NUMERO_SUBGRUPO are strings. With the single digits used here, text
            ' order matches numeric order, so any ordering on these fields keeps groups in
            ' sequence.
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            ' This concept text is not unique: the same words appear again in subgroup 2 at
            ' position 19 of the settlement. Only RENGLON or NUMERO_SUBGRUPO tells the two lines
            ' apart.
            dr2.CONCEPTO = "Remuneración bruta"
            ' SIMBOLO is set to a dollar sign on every line except the two child counts in group
            ' 3, which use an empty string.
            dr2.SIMBOLO = "$"
            ' The column is named by a string. A misspelled name, or a column dropped from the
            ' table that SELECT * reads, still compiles but throws from the row indexer when this
            ' line runs, and no report is returned.
            dr2.VALOR = dt(i)("REMUNERACION_BRUTA")
            ' Each block has to be added before the next block reads the row count. Otherwise two
            ' lines would get the same RENGLON.
            ds.F1357.AddF1357Row(dr2)

            ' Position 2 of the settlement gets RENGLON 2 for the first settlement and 76 for the
            ' second.
            dr2 = ds.F1357.NewF1357Row
            ' Count includes the rows of every earlier settlement. No row is ever removed from
            ' F1357 here, so the counter only grows and never repeats within one call.
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Remuneraciones no habituales"
            dr2.SIMBOLO = "$"
            ' Like every other group 1 value, this amount is copied as stored, with no rounding,
            ' sign change or combination applied here.
            dr2.VALOR = dt(i)("REMUNERACION_BRUTA_EVENTUAL")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            ' This block assigns NUMERO_GRUPO before the key fields, unlike its neighbours. The
            ' order does not matter, because the row stays detached until AddF1357Row adds it.
            dr2.NUMERO_GRUPO = "1"
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "SAC primera cuota"
            dr2.SIMBOLO = "$"
            ' Position 3 holds the first SAC instalment, read from its own column and printed on
            ' its own line.
            dr2.VALOR = dt(i)("REMUNERACION_SAC_1RACUOTA")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "SAC segunda cuota"
            dr2.SIMBOLO = "$"
            ' Position 4 holds the second SAC instalment: RENGLON 4 for the first settlement and
            ' 78 for the second.
            dr2.VALOR = dt(i)("REMUNERACION_SAC_2DACUOTA")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Horas extras remuneracion gravada"
            dr2.SIMBOLO = "$"
            ' Taxable overtime is position 5. Its exempt counterpart is a separate line at
            ' position 11, read from the column with the same name plus _EXENTO.
            dr2.VALOR = dt(i)("REMUNERACION_HORAS_EXTRAS")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Movilidad y viáticos remuneracion gravada"
            dr2.SIMBOLO = "$"
            ' Taxable mobility and travel expenses are position 6, and the exempt amount for the
            ' same concept follows at position 12.
            dr2.VALOR = dt(i)("REMUNERACION_MOVILIDAD_VIATICOS")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Material didactico personal docente remuneracion gravada"
            dr2.SIMBOLO = "$"
            ' Taxable teaching material is position 7, and its exempt amount is position 13.
            dr2.VALOR = dt(i)("REMUNERACION_MATERIAL_DIDACTICO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Bonos de productividad gravados"
            dr2.SIMBOLO = "$"
            ' Taxable productivity bonuses are position 8 and exempt ones position 15. Cash
            ' shortfalls follow the same split at positions 9 and 16.
            dr2.VALOR = dt(i)("REMUNERACION_BONOS_PRODUCTIVIDAD")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Fallos de caja gravados"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_FALLO_CAJA")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Remuneracion no alcanzada o exenta"
            dr2.SIMBOLO = "$"
            ' Positions 10 to 18 of subgroup 1 hold exempt or non-taxed amounts, and every column
            ' read for them has EXENTO in its name.
            dr2.VALOR = dt(i)("REMUNERACION_EXENTO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Horas extras remuneracion exenta"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_HORAS_EXTRAS_EXENTO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Movilidad y viáticos remuneracion exenta"
            dr2.SIMBOLO = "$"
            ' Position 12, so the second settlement's exempt mobility line gets RENGLON 74 + 12 =
            ' 86.
            dr2.VALOR = dt(i)("REMUNERACION_MOVILIDAD_VIATICOS_EXENTO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Material didáctico remuneracion exenta"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_MATERIAL_DIDACTICO_EXENTO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Remuneracion exenta Ley 27.549"
            dr2.SIMBOLO = "$"
            ' Position 14 is the only exempt line in subgroup 1 whose column ends with the law
            ' number rather than with _EXENTO.
            dr2.VALOR = dt(i)("REMUNERACION_EXENTO_L27549")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Bonos de productividad exentos"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO")
            ' Position 15. For the fourth settlement (k = 3) this line gets RENGLON 74 × 3 + 15 =
            ' 237.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "Fallos de caja exentos"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_FALLO_CAJA_EXENTO")
            ' Position 16, the exempt cash shortfalls, matching the taxable ones at position 9.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "1ra cuota SAC exento Ley 20685"
            dr2.SIMBOLO = "$"
            ' The exempt SAC instalments are positions 17 and 18 and close subgroup 1. Subgroup 1
            ' therefore covers RENGLON 1 to 18 for the first settlement and 75 to 92 for the
            ' second.
            dr2.VALOR = dt(i)("REMUNERACION_SAC_1RACUOTA_EXENTO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            dr2.CONCEPTO = "2da cuota SAC exento Ley 20685"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_SAC_2DACUOTA_EXENTO")
            ds.F1357.AddF1357Row(dr2)

            ' From here the other-employer amounts are read from the EMPLEADORES columns. This
            ' subgroup has no lines for productivity bonuses, cash shortfalls, Law 27.549 or
            ' exempt SAC.
            dr2 = ds.F1357.NewF1357Row
            ' Position 19 opens subgroup 2: RENGLON 19 for the first settlement and 93 for the
            ' second.
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "Remuneración bruta"
            dr2.SIMBOLO = "$"
            ' The other-employer columns insert EMPLEADORES after REMUNERACION_ in each name.
            ' Every name is written out in full, so renaming a column means editing its string
            ' here by hand.
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_BRUTA")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "Remuneraciones no habituales"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL")
            ' Position 20, the non-habitual amount from other employers, in the same place within
            ' its subgroup as position 2 for this employer.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "SAC primera cuota"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_SAC_1RACUOTA")
            ' Positions 21 and 22 hold the two SAC instalments from other employers, in the same
            ' order as positions 3 and 4 for this employer.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "SAC segunda cuota"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_SAC_2RACUOTA")
            ' Position 22 gets RENGLON 96 for the second settlement (74 + 22).
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "Horas extras remuneracion gravada"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_HORAS_EXTRAS")
            ' Positions 23 to 25 repeat the taxable overtime, mobility and teaching material lines
            ' for other employers, in the same order as positions 5 to 7.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "Movilidad y viáticos remuneracion gravada"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "Material didactico personal docente remuneracion gravada"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO")
            ' Position 25 is the last taxable line from other employers; the exempt ones follow.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "Remuneracion no alcanzada o exenta"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_EXENTO")
            ' Position 26 is the non-taxed or exempt amount from other employers, matching
            ' position 10 for this employer.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "Horas extras remuneracion exenta"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO")
            ' Positions 27 to 29 are the exempt overtime, mobility and teaching material from
            ' other employers, matching positions 11 to 13.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "Movilidad y viáticos remuneracion exenta"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "OTROS EMPLEOS"
            dr2.CONCEPTO = "Material didáctico remuneracion exenta"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO")
            ' Position 29 closes subgroup 2, which spans RENGLON 19 to 29 for the first
            ' settlement.
            ds.F1357.AddF1357Row(dr2)

            ' Totals are taken from the stored settlement, not added up from the lines above. This
            ' method only does arithmetic for the other-discounts line. A printed total therefore
            ' matches its lines only when the stored settlement is consistent.
            dr2 = ds.F1357.NewF1357Row
            ' Position 30. The three totals take RENGLON 30 to 32 for the first settlement and 104
            ' to 106 for the second.
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "3"
            dr2.SUBGRUPO = "TOTALES"
            dr2.CONCEPTO = "TOTAL REMUNERACION GRAVADA"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("TOTAL_REMUNERACIONES_GRAVADO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "3"
            dr2.SUBGRUPO = "TOTALES"
            dr2.CONCEPTO = "TOTAL REMUNERACION EXENTA"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("TOTAL_REMUNERACIONES_EXENTO")
            ' Position 31, the stored exempt total, printed between the taxable total and the
            ' overall total.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "1"
            dr2.GRUPO = "REMUNERACIONES"
            dr2.NUMERO_SUBGRUPO = "3"
            dr2.SUBGRUPO = "TOTALES"
            dr2.CONCEPTO = "TOTAL REMUNERACIONES"
            dr2.SIMBOLO = "$"
            ' Nothing here compares this total with the two above it. With a stored 900000 taxable
            ' and 100000 exempt, this line prints whatever TOTAL_REMUNERACIONES holds, whether
            ' that is 1000000 or not.
            dr2.VALOR = dt(i)("TOTAL_REMUNERACIONES")
            ' Group 1 ends here, so after this add the first settlement has 32 rows in F1357.
            ds.F1357.AddF1357Row(dr2)

            ' Grupo 2

            dr2 = ds.F1357.NewF1357Row
            ' Group 2 has 23 lines, and the last one is the stored total of general deductions.
            dr2.RENGLON = ds.F1357.Count + 1
            ' Position 33 opens group 2: RENGLON 33 for the first settlement and 107 for the
            ' second.
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            ' All 23 lines of group 2, its total included, share NUMERO_SUBGRUPO "1" and the same
            ' group and subgroup text.
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Aportes a fondos de jubilaciones, retiros, pensiones o subsidios que se destinen a cajas nacionales, provinciales o municipales"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_JUBILACION")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Aportes a fondos de jubilaciones, retiros, pensiones o subsidios que se destinen a cajas nacionales, provinciales o municipales por otros empleos"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_EMPLEADORES_JUBILACION")
            ' Retirement, health-plan and union-dues lines alternate between this employer and
            ' other employers at positions 33 and 34, 35 and 36, and 37 and 38.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Aportes a obras sociales"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_OBRA_SOCIAL")
            ' Position 35 holds this employer's health-plan contributions; the other-employer
            ' amount follows at 36.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Aportes a obras sociales por otros empleos"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_EMPLEADORES_OBRA_SOCIAL")
            ' Position 36 gets RENGLON 110 for the second settlement (74 + 36).
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Cuota sindical"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_CUOTA_SINDICAL")
            ' Position 37 holds this employer's union dues, with the other-employer dues next at
            ' 38.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Cuota sindical por otros empleos"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_EMPLEADORES_CUOTA_SINDICAL")
            ' Position 38 is the last of the paired lines in group 2.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Cuotas medico asistenciales"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES")
            ' From position 39 on, each deduction has a single line with no other-employer
            ' counterpart, up to the summed line at position 46.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Primas de seguro para el caso de muerte"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_SEGURO_VIDA")
            ' Position 40, the life insurance premiums, copied from their own column.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Primas por riezgo de muerte y de ahorro de seguros mixtos, excepto para los casos de seguros de retiro privados administrados por entidades sujetas al control de la Superintendencia de Seguros de la Nación"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_PLAN_RETIRO_PRIVADO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Cuota partes de fondos comunes de inversión constituidos con fines de retiro"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_CUOTAPARTES_FONDOS_INVERSION")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Gastos de sepelio"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_GASTOS_SEPELIO")
            ' Position 43, the funeral expenses: RENGLON 117 for the second settlement (74 + 43).
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Gastos de amortización e intereses rodado para corredores y viajantes de comercio"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_GASTOS_AMORTIZACION_RODADOS")
            ' Position 44 holds the vehicle amortization and interest deduction.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Donación a fiscos nacional, provinciales y municipales, y a instituciones comprendidas en el art. 20, inc. e) y f) de la ley"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_DONACIONES_FISCO")
            ' Position 45, the donations line, is the last plain copy before the computed line.
            ds.F1357.AddF1357Row(dr2)

            ' Position 46 is the only line in group 2 whose value is computed rather than copied.
            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Descuentos oblligatorios establecidos porley nacional, provincia o municipal otros empleos"
            dr2.SIMBOLO = "$"
            ' Retirement, health-plan and union dues get one line for this employer and another
            ' for other employers. This line instead sums both sources into a single line. CDec
            ' throws on a NULL in either column, so both columns must hold a value. For example,
            ' 1500.50 and 200 print as 1700.50.
            dr2.VALOR = CDec(dt(i)("DEDUCCION_OTROS_DESCUENTOS")) + CDec(dt(i)("DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS"))
            ' The sum is evaluated before this add, so the row enters the table already holding
            ' the combined value. If either cast throws, the method exits with no report returned,
            ' and the rows already built go out of scope with the local data set.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Honorarios por servicios de asistencia sanitaria, médica y paramédica"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_HONORARIOS_MEDICOS")
            ' Positions 47 to 54 return to one stored column per line, from medical fees through
            ' work clothing and equipment.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Intereses por créditos hipotecarios"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_INTERESES_HIPOTECARIOS")
            ' Position 48, mortgage interest. For the third settlement (k = 2) it gets RENGLON 148
            ' + 48 = 196.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Aportes al capital social o al fondo de riesgo de socios protectores de Sociedades de Garantía Recíproca"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_APORTES_CAPITAL_SOCIAL")
            ' Positions 49 and 50 are the two contribution lines, to mutual guarantee companies
            ' and to supplementary pension funds.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Aportes a Cajas Complementarias de Previsión, Fondos Compensadores de Previsión o similares"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_APORTES_CAJA_PREVISION")
            ' Position 50 gets RENGLON 124 for the second settlement (74 + 50).
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Alquileres de inmuebles destinados a casa habitación"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_ALQUILER_VIVIENDA")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Empleados del servicio doméstico"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_PERSONAL_DOMESTICO")
            ' Position 52, the domestic staff deduction.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Gastos de movilidad y viáticos y otras compensaciones análogas abonados por el empleador"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR")
            ' Position 53, the travel and similar compensations paid by the employer.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "Gastos por adquisición de indumentaria y/o equipamiento de trabajo"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO")
            ' Position 54 is the last single deduction before the group total.
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "2"
            dr2.GRUPO = "DEDUCCIONES GENERALES"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DEDUCCIONES GENERALES"
            dr2.CONCEPTO = "TOTAL DEDUCCIONES GENERALES"
            dr2.SIMBOLO = "$"
            ' Position 55. After this add the first settlement has 55 rows: 32 from group 1 and 23
            ' from group 2.
            dr2.VALOR = dt(i)("TOTAL_DEDUCCIONES")
            ds.F1357.AddF1357Row(dr2)

            ' Grupo 3

            dr2 = ds.F1357.NewF1357Row
            ' Group 3 has 11 lines, all under subgroup number 2, including its total.
            dr2.RENGLON = ds.F1357.Count + 1
            ' Position 56 opens group 3: RENGLON 56 for the first settlement and 130 for the
            ' second.
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            ' Every line of group 3 uses subgroup number "2"; no group 3 line uses "1".
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "Ganancia no imponible"
            dr2.SIMBOLO = "$"
            ' Position 56 holds the non-taxable income deduction, read from its own column like
            ' the rest of group 3.
            dr2.VALOR = dt(i)("DEDUCCION_GNI")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "Deducción especial"
            dr2.SIMBOLO = "$"
            ' Positions 57 and 58 hold the special and the specific deduction, each from its own
            ' column.
            dr2.VALOR = dt(i)("DEDUCCION_ESPECIAL")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "deducción específica"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_ESPECIFICA")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "Cargas de familia"
            dr2.SIMBOLO = "$"
            ' Positions 59 and 60 hold the family and spouse deductions.
            dr2.VALOR = dt(i)("DEDUCCION_FAMILIARES")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "Cónyuge/Unión convivencial"
            dr2.SIMBOLO = "$"
            dr2.VALOR = dt(i)("DEDUCCION_CONYUGE")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "Cantidad de hijos/as e hijastros/as"
            ' The symbol is empty because this value is a count of children, not an amount of
            ' money.
            dr2.SIMBOLO = ""
            ' VALOR here holds a count read from CANTIDAD_HIJOS. Two children print as 2 with no
            ' symbol, while the next line at position 62 holds the money deduction for them.
            dr2.VALOR = dt(i)("CANTIDAD_HIJOS")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "Deducción total hijos/as e hijastros/as"
            dr2.SIMBOLO = "$"
            ' Position 62 is the only money line in the children section; the counts on either
            ' side, at positions 61 and 63, carry an empty symbol.
            dr2.VALOR = dt(i)("DEDUCCION_HIJOS")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "Cantidad de hijos/as e hijastros/as incapacitados para el trabajo"
            dr2.SIMBOLO = ""
            dr2.VALOR = 0
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "Deducción especial incrementada Primera parte del penúltimo párrafo del inciso c) del artículo 30 de la ley del gravamen"
            dr2.SIMBOLO = "$"
            ' Positions 64 and 65 are the two increased special deductions, read from columns
            ' ending in LEY20628.
            dr2.VALOR = dt(i)("DEDUCCION_ESPECIAL_UNO_LEY20628")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            dr2.SUBGRUPO = "DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "Deducción especial incrementada Segunda parte del penúltimo párrafo del inciso c) del artículo 30 de la ley del gravamen"
            dr2.SIMBOLO = "$"
            ' Position 65 gets RENGLON 139 for the second settlement (74 + 65).
            dr2.VALOR = dt(i)("DEDUCCION_ESPECIAL_DOS_LEY20628")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "3"
            dr2.GRUPO = "DEDUCCIONES PERSONALES"
            dr2.NUMERO_SUBGRUPO = "2"
            ' Only this line of group 3 has a different SUBGRUPO text while keeping number "2".
            ' Grouping on the text sets the total apart, whereas grouping on the number keeps it
            ' with the other ten lines.
            dr2.SUBGRUPO = "TOTAL DEDUCCIONES PERSONALES"
            dr2.CONCEPTO = "TOTAL DEDUCCIONES PERSONALES"
            dr2.SIMBOLO = "$"
            ' Position 66 closes group 3, leaving 66 rows for the first settlement before group 4.
            dr2.VALOR = dt(i)("TOTAL_DEDUCCIONES_PERSONALES")
            ds.F1357.AddF1357Row(dr2)

            ' Grupo 4

            dr2 = ds.F1357.NewF1357Row
            ' Group 4 has 8 lines. Adding 32, 23, 11 and 8 gives the 74 lines each settlement
            ' contributes.
            dr2.RENGLON = ds.F1357.Count + 1
            ' Position 67 opens group 4: RENGLON 67 for the first settlement and 141 for the
            ' second.
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "4"
            dr2.GRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.CONCEPTO = "REMUNERACION SUJETA A IMPUESTO"
            dr2.SIMBOLO = "$"
            ' The amount subject to tax is read from IMPUESTO_REMUNERACION_NETA and printed as
            ' stored, like every other line in this group.
            dr2.VALOR = dt(i)("IMPUESTO_REMUNERACION_NETA")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "4"
            dr2.GRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.CONCEPTO = "Alícuota aplicable Artículo 94 Ley de Impuesto a las Ganancias"
            dr2.SIMBOLO = "$"
            ' Positions 68 and 69 copy the two stored rate values unchanged; this method neither
            ' looks up nor applies any rate.
            dr2.VALOR = dt(i)("IMPUESTO_ALICUOTA_90")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "4"
            dr2.GRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.CONCEPTO = "Alícuota aplicable sin incluir horas extras"
            dr2.SIMBOLO = "$"
            ' Position 69 gets RENGLON 143 for the second settlement (74 + 69).
            dr2.VALOR = dt(i)("IMPUESTO_ALICUOTA_SIN_HORAS")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "4"
            dr2.GRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.CONCEPTO = "IMPUESTO DETERMINADO"
            dr2.SIMBOLO = "$"
            ' Position 70, the determined tax, is copied from its column. The withheld tax,
            ' payments on account and the amount at positions 71 to 73 are likewise stored values.
            dr2.VALOR = dt(i)("IMPUESTO_DETERMINADO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "4"
            dr2.GRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.CONCEPTO = "Impuesto retenido"
            dr2.SIMBOLO = "$"
            ' Position 71, the tax already withheld.
            dr2.VALOR = dt(i)("IMPUESTO_RETENIDO")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "4"
            dr2.GRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.CONCEPTO = "Pagos a cuenta"
            dr2.SIMBOLO = "$"
            ' Position 72, payments on account, read from IMPUESTO_PAGOS_CUENTA.
            dr2.VALOR = dt(i)("IMPUESTO_PAGOS_CUENTA")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "4"
            dr2.GRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.CONCEPTO = "Retención no retroactiva Junio 2024"
            dr2.SIMBOLO = "$"
            ' Position 73 is a stored withholding amount from its own column, placed just before
            ' the balance.
            dr2.VALOR = dt(i)("IMPUESTO_A_RETENER_JUNIO_2024")
            ds.F1357.AddF1357Row(dr2)

            dr2 = ds.F1357.NewF1357Row
            dr2.RENGLON = ds.F1357.Count + 1
            dr2.ANIO = dr.ANIO
            dr2.MES = dr.MES
            dr2.LIQUIDACION = dr.LIQUIDACION
            dr2.LEGAJO = dr.LEGAJO
            dr2.NUMERO_GRUPO = "4"
            dr2.GRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.NUMERO_SUBGRUPO = "1"
            dr2.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            dr2.CONCEPTO = "SALDO A PAGAR"
            dr2.SIMBOLO = "$"
            ' The balance is the stored value. It is not recomputed from the determined, withheld
            ' and prepaid amounts above.
            dr2.VALOR = dt(i)("IMPUESTO_SALDO")
            ' This is the last of the 74 lines. After the third settlement the F1357 table holds
            ' 222 rows (74 × 3), and LEGAJOS holds 3.
            ds.F1357.AddF1357Row(dr2)
        Next

        ' The report object is created only after both loops finish, so an exception while reading
        ' settlements leaves no report instance behind.
        Dim rpt As New crReciboF1357

        ' Both tables are complete before binding: one header per settlement in LEGAJOS and its 74
        ' lines in F1357.
        rpt.SetDataSource(ds)

        'Inicializo el reporte

        rpt.Refresh()
        ' Refresh and VerifyDatabase both run after SetDataSource and before any
        ' SetParameterValue; the parameter calls below depend on that order.
        rpt.VerifyDatabase()

        ' Parameter values are set after Refresh and VerifyDatabase, because Refresh discards
        ' parameter values already set on the report. FECHA is the moment the report is built, not
        ' a date stored with the settlement.
        rpt.SetParameterValue("FECHA", System.DateTime.Now)
        ' The employer's name and tax ID are read once per report and appear on every receipt in
        ' it.
        rpt.SetParameterValue("NOMBRE_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        ' The CUIT comes from a separate call from the name. Both are read afresh on every call to
        ' this method and are not kept between reports.
        rpt.SetParameterValue("CUIT_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        ' The period comes from M_PERIODO, not from the fetched rows. Every receipt in one report
        ' shows the same period, even when a selected settlement belongs to another month or year.
        ' The month is padded to two digits, so 3 prints as "03", and the year is padded to four.
        rpt.SetParameterValue("PERIODO", Format(M_PERIODO.MES, "00") + "/" + Format(M_PERIODO.ANIO, "0000"))

        ' The report is returned only when every step above succeeded. A missing column, an
        ' unconvertible cell or a NULL in the summed columns ends the method with an exception
        ' instead.
        Return rpt
    End Function

End Class
