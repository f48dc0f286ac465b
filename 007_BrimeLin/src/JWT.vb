Imports System.Security.Claims
Imports System.Text
Imports Microsoft.IdentityModel.Tokens
Imports System.IdentityModel.Tokens.Jwt

''' <summary>
''' Builds HMAC-signed JWTs whose claims carry the five parameters plus a name claim; no state is
''' kept between calls.
''' </summary>
Public Class JWT
    ' Clave secreta (debe ser larga y segura)
    Public Shared Function GenerarToken(Servidor As String, Instancia As String, Base As String, User As String, Password As String) As String
        Dim secretKey As String = "YOUR_JWT_SIGNING_SECRET_KEY_HERE"
        ' The UTF-8 bytes of this literal are the HMAC-SHA256 key, so any service validating these
        ' tokens must hold the same bytes.
        Dim key As Byte() = Encoding.UTF8.GetBytes(secretKey)

        Dim securityKey As New SymmetricSecurityKey(key)
        Dim credentials As New SigningCredentials(securityKey, SecurityAlgorithms.HmacSha256)

        ' The first claim type is the standard name claim URI, so the receiving side's
        ' ClaimsIdentity.Name reads it.
        Dim claims As New List(Of Claim) From {
            New Claim("http://schemas.xmlsoap.org/ws/2005/05/identity/claims/name", USUARIO),
            New Claim("Servidor", Servidor),
            New Claim("Instancia", Instancia),
            New Claim("Base", Base),
            New Claim("User", User),
            New Claim("Password", Password)
        }

        ' The validator must expect issuer "escritorio" and audience "web". No nbf is set, so the
        ' token is valid at once, and it expires 60 minutes after creation in UTC.
        Dim token As New JwtSecurityToken(
            issuer:="escritorio",
            audience:="web",
            claims:=claims,
            notBefore:=Nothing,
            expires:=DateTime.UtcNow.AddMinutes(60),
            signingCredentials:=credentials
        )

        ' Serializes to the compact header.payload.signature string.
        Dim tokenString As String = New JwtSecurityTokenHandler().WriteToken(token)
        Return tokenString
    End Function
End Class
