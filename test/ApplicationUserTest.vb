''' <summary>
''' Creates a user in a transient in-memory Effort database, then checks that the identity generated
''' for that user uses the application-cookie authentication type and carries the user's id.
''' </summary>
<TestClass>
Public Class ApplicationUserTest
    <TestMethod>
    Public Async Function GivesCookieIdentityOfUser() As Task
        Dim manager As New UserManager(Of ApplicationUser)(New UserStore(Of ApplicationUser)(New IdentityDbContext(Of ApplicationUser)(Effort.DbConnectionFactory.CreateTransient(), True)))
        Dim user As New ApplicationUser With {.UserName = "ann"}
        ' Creation must succeed first, so that the user has a stored Id for the identity's user-id
        ' claim to be compared against.
        Assert.IsTrue((Await manager.CreateAsync(user)).Succeeded)
        Dim identity = Await user.GenerateUserIdentityAsync(manager)
        Assert.AreEqual(DefaultAuthenticationTypes.ApplicationCookie, identity.AuthenticationType)
        Assert.AreEqual(user.Id, identity.GetUserId())
    End Function
End Class
