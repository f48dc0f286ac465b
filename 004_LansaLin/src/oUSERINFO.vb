' Reads and writes rows of the USERINFO table through OLE DB, with one shared method each to
' insert a row, update rows by UserId, test whether a UserId exists and delete by UserId. Every
' method opens its own connection from the string passed in and closes it through Using, so no
' state is kept between calls and they can be called in any order. INSERT and UPDATE bind their
' values as command parameters, while EXISTE and DELETE join the numeric id straight into the SQL
' text.
Imports System.Data.OleDb

Public Class oUSERINFO
    ''' <summary>
    ''' Writes one new row built from the arguments; this method makes no check for an existing
    ''' UserId before inserting.
    ''' </summary>
    Public Shared Sub INSERT(CADENA_CONEXION As String, userid As Int64, UserCode As String, Name As String, Sex As String, Pwd As String, Deptid As Integer, Nation As String, Birthday As Date, EmployDate As Date, Telephone As String, Duty As String, NativePlace As String, IDCard As String, Address As String, Mobile As String, Educated As String, Polity As String, Specialty As String, IsAtt As Boolean, Isovertime As Boolean, Isrest As Boolean, Remark As String, MgFlag As Integer, Cardnum As String, UserFlag As Integer, Groupid As Integer, ClassFlag As Integer)
        Using oConex As New OleDbConnection(CADENA_CONEXION)
            oConex.Open()
            Dim oSQL As String = "INSERT INTO USERINFO " &
                "(Userid, UserCode, Name, Sex, Pwd, Deptid, Nation, Birthday, EmployDate, " &
                    "Telephone, Duty, NativePlace, IDCard, Address, Mobile, Educated, Polity, " &
                    "Specialty, IsAtt, Isovertime, Isrest, Remark, MgFlag, Cardnum, UserFlag, " &
                    "Groupid, ClassFlag) " &
                    "VALUES (@Userid, @UserCode, @Name, @Sex, @Pwd, @Deptid, @Nation, @Birthday, @EmployDate, " &
                        "@Telephone, @Duty, @NativePlace, @IDCard, @Address, @Mobile, @Educated, @Polity, @Specialty, " &
                        "@IsAtt, @Isovertime, @Isrest, @Remark, @MgFlag, @Cardnum, @UserFlag, @Groupid, @ClassFlag)"
            ' OLE DB matches parameters by position, not by name, so the AddWithValue calls below
            ' must follow the exact order of the placeholders in the VALUES list; moving one line
            ' would put values into the wrong columns.
            Using oCMD As OleDbCommand = New OleDbCommand(oSQL, oConex)
                oCMD.Parameters.AddWithValue("@Userid", userid)
                oCMD.Parameters.AddWithValue("@UserCode", userid)
                oCMD.Parameters.AddWithValue("@Name", Name)
                oCMD.Parameters.AddWithValue("@Sex", Sex)
                oCMD.Parameters.AddWithValue("@Pwd", Pwd)
                ' Integer.MinValue is the marker for no department: Deptid = -2147483648 binds
                ' DBNull.Value and the column gets NULL, while Deptid = 7 binds 7.
                If Deptid <> Integer.MinValue Then
                    oCMD.Parameters.AddWithValue("@Deptid", Deptid)
                Else
                    oCMD.Parameters.AddWithValue("@Deptid", DBNull.Value)
                End If

                oCMD.Parameters.AddWithValue("@Nation", Nation)
                ' Birthday is stored with whatever time of day it carries, unlike UPDATE, which
                ' trims it to midnight.
                oCMD.Parameters.AddWithValue("@Birthday", Birthday)
                oCMD.Parameters.AddWithValue("@EmployDate", EmployDate)
                oCMD.Parameters.AddWithValue("@Telephone", Telephone)
                oCMD.Parameters.AddWithValue("@Duty", Duty)
                oCMD.Parameters.AddWithValue("@NativePlace", NativePlace)
                oCMD.Parameters.AddWithValue("@IDCard", IDCard)
                oCMD.Parameters.AddWithValue("@Address", Address)
                oCMD.Parameters.AddWithValue("@Mobile", Mobile)
                oCMD.Parameters.AddWithValue("@Educated", Educated)
                oCMD.Parameters.AddWithValue("@Polity", Polity)
                oCMD.Parameters.AddWithValue("@Specialty", Specialty)
                oCMD.Parameters.AddWithValue("@IsAtt", IsAtt)
                oCMD.Parameters.AddWithValue("@Isovertime", Isovertime)
                oCMD.Parameters.AddWithValue("@Isrest", Isrest)
                oCMD.Parameters.AddWithValue("@Remark", Remark)
                oCMD.Parameters.AddWithValue("@MgFlag", MgFlag)
                oCMD.Parameters.AddWithValue("@Cardnum", Cardnum)
                oCMD.Parameters.AddWithValue("@UserFlag", UserFlag)
                oCMD.Parameters.AddWithValue("@Groupid", Groupid)
                oCMD.Parameters.AddWithValue("@ClassFlag", ClassFlag)
                ' Any database error, such as a constraint violation, surfaces here as an
                ' exception, and the Using blocks still close the command and the connection.
                oCMD.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites every listed column of the rows whose UserId matches; if none match, nothing
    ''' changes and no error is raised here.
    ''' </summary>
    Public Shared Sub UPDATE(CADENA_CONEXION As String, UserId As Int64, UserCode As String, Name As String, Sex As String, Pwd As String, Deptid As Integer, Nation As String, Birthday As Date, EmployDate As Date, Telephone As String, Duty As String, NativePlace As String, IDCard As String, Address As String, Mobile As String, Educated As String, Polity As String, Specialty As String, IsAtt As Boolean, Isovertime As Boolean, Isrest As Boolean, Remark As String, MgFlag As Integer, Cardnum As String, UserFlag As Integer, Groupid As Integer, ClassFlag As Integer)
        Using oConex As New OleDbConnection(CADENA_CONEXION)
            oConex.Open()
            ' UserCode is assigned to itself, so it keeps its stored value and has no placeholder
            ' to bind.
            Dim oSQL As String = "UPDATE USERINFO SET " &
                "UserCode = UserCode, " &
                "Name = @Name," &
                "Sex = @Sex, " &
                "Pwd = @Pwd, " &
                "Deptid = @Deptid, " &
                "Nation = @Nation, " &
                "Birthday = @Birthday, " &
                "EmployDate = @EmployDate, " &
                "Telephone = @Telephone, " &
                "Duty = @Duty, " &
                "NativePlace = @NativePlace, " &
                "IDCard = @IDCard, " &
                "Address = @Address, " &
                "Mobile = @Mobile, " &
                "Educated = @Educated, " &
                "Polity = @Polity, " &
                "Specialty = @Specialty, " &
                "IsAtt = @IsAtt, " &
                "Isovertime = @Isovertime, " &
                "Isrest = @Isrest, " &
                "Remark = @Remark, " &
                "MgFlag = @MgFlag, " &
                "Cardnum = @Cardnum, " &
                "UserFlag = @UserFlag, " &
                "Groupid = @Groupid, " &
                "ClassFlag = @ClassFlag " &
                "WHERE UserId = @UserId"
            ' Parameters are positional here too: they follow the SET order, and @UserId comes
            ' last because its placeholder sits in the WHERE clause after all the SET
            ' placeholders.
            Using oCMD As OleDbCommand = New OleDbCommand(oSQL, oConex)
                oCMD.Parameters.AddWithValue("@Name", Name)
                oCMD.Parameters.AddWithValue("@Sex", Sex)
                oCMD.Parameters.AddWithValue("@Pwd", Pwd)
                ' Same Integer.MinValue-to-NULL rule as INSERT; CObj boxes Deptid so both branches
                ' of If share the Object type.
                oCMD.Parameters.AddWithValue("@Deptid", If(Deptid <> Integer.MinValue, CObj(Deptid), DBNull.Value))
                oCMD.Parameters.AddWithValue("@Nation", Nation)
                ' .Date drops the time of day, so a Birthday holding 14:30 is saved as midnight of
                ' the same day.
                oCMD.Parameters.AddWithValue("@Birthday", Birthday.Date)
                oCMD.Parameters.AddWithValue("@EmployDate", EmployDate)
                oCMD.Parameters.AddWithValue("@Telephone", Telephone)
                oCMD.Parameters.AddWithValue("@Duty", Duty)
                oCMD.Parameters.AddWithValue("@NativePlace", NativePlace)
                oCMD.Parameters.AddWithValue("@IDCard", IDCard)
                oCMD.Parameters.AddWithValue("@Address", Address)
                oCMD.Parameters.AddWithValue("@Mobile", Mobile)
                oCMD.Parameters.AddWithValue("@Educated", Educated)
                oCMD.Parameters.AddWithValue("@Polity", Polity)
                oCMD.Parameters.AddWithValue("@Specialty", Specialty)
                oCMD.Parameters.AddWithValue("@IsAtt", IsAtt)
                oCMD.Parameters.AddWithValue("@Isovertime", Isovertime)
                oCMD.Parameters.AddWithValue("@Isrest", Isrest)
                oCMD.Parameters.AddWithValue("@Remark", Remark)
                oCMD.Parameters.AddWithValue("@MgFlag", MgFlag)
                oCMD.Parameters.AddWithValue("@Cardnum", Cardnum)
                oCMD.Parameters.AddWithValue("@UserFlag", UserFlag)
                oCMD.Parameters.AddWithValue("@Groupid", Groupid)
                oCMD.Parameters.AddWithValue("@ClassFlag", ClassFlag)
                oCMD.Parameters.AddWithValue("@UserId", UserId)
                oCMD.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    Public Shared Function EXISTE(CADENA_CONEXION As String, UserId As Integer) As Boolean
        Using oConex As New OleDbConnection(CADENA_CONEXION)
            oConex.Open()
            Using oCON As OleDbCommand = New OleDbCommand("SELECT * FROM USERINFO WHERE UserId = " & UserId, oConex)
                ' ExecuteScalar returns the first column of the first matching row, or Nothing
                ' when no row matches; CInt(Nothing) is 0, so a missing user gives False, and a
                ' found row gives True only when that first column converts to a number above 0.
                If CInt(oCON.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
    Public Shared Sub DELETE(CADENA_CONEXION As String, UserId As Int64)
        Using oConex As New OleDbConnection(CADENA_CONEXION)
            oConex.Open()
            ' The id is joined into the SQL text as a number; every row with that UserId is
            ' removed, a missing id deletes nothing, and the affected-row count from
            ' ExecuteNonQuery is not used.
            Using oCON As OleDbCommand = New OleDbCommand("DELETE FROM USERINFO WHERE UserId = " & UserId, oConex)
                oCON.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
