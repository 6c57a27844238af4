' Extends the Identity user entity with a method that asks the supplied user manager to build a
' claims identity for this user under the application cookie authentication type.
Imports System.Data.Entity
Imports System.Security.Claims
Imports System.Threading.Tasks
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.EntityFramework
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin.Security

Public Class ApplicationUser
    Inherits IdentityUser
    Public Async Function GenerateUserIdentityAsync(ByVal manager As UserManager(Of ApplicationUser, String)) As Task(Of ClaimsIdentity)
        ' Note the authenticationType must match the one defined in CookieAuthenticationOptions.AuthenticationType
        Dim userIdentity As ClaimsIdentity = Await manager.CreateIdentityAsync(Me, DefaultAuthenticationTypes.ApplicationCookie)
        ' The identity goes back to the caller exactly as the manager built it, without added
        ' claims.
        Return userIdentity
    End Function
End Class
