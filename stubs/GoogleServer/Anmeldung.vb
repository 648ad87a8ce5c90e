' Stand-in for the Google sign-in (OAuth in a browser): it puts a long-lived token for the user "user" into the store
' that GoogleWebAuthorizationBroker reads by default (FileDataStore "Google.Apis.Auth"), so no browser opens.
' The loopback server does not check the token.
Imports Google.Apis.Auth.OAuth2.Responses
Imports Google.Apis.Util.Store

Public Module Anmeldung
    Public Sub TokenAblegen()
        Dim token As New TokenResponse With {
            .AccessToken = "stand-in-token", .TokenType = "Bearer", .RefreshToken = "stand-in-refresh",
            .ExpiresInSeconds = 315360000, .IssuedUtc = DateTime.UtcNow}
        Dim ablage As New FileDataStore("Google.Apis.Auth")
        ablage.StoreAsync("user", token).Wait()
        Console.WriteLine("Anmeldung (Stand-in): Token abgelegt in {0}", ablage.FolderPath)
    End Sub
End Module
