' Configures ASP.NET Identity for the OWIN pipeline. It first registers per-request factories for
' the database context and the user and sign-in managers, then sets up the application, external
' and two-factor cookies. The cookie validator below takes ApplicationUserManager from the OWIN
' context, so that registration must come before it.
Imports System
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.EntityFramework
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin
Imports Microsoft.Owin.Security.Cookies
Imports Owin

Partial Public Class Startup
    ' このシステムでユーザーやアプリケーションがサインインするときに使用する Cookie 認証を構成します。
    ' 詳細については、http://go.microsoft.com/fwlink/?LinkId=301864 を参照してください。
    Public Sub ConfigureAuth(app As IAppBuilder)
        ' データベース、ユーザー マネージャー、およびサインイン マネージャーの 1 つのインスタンスのみを使用するよう IdentityConfig を設定します
        '単一の OWIN コンテキストにつき、ユーザー マネージャーとサインイン マネージャーを 1 つに制限しています。言い換えると、各要求に対してそれぞれ 1 つです。
        app.CreatePerOwinContext(AddressOf ApplicationDbContext.Create)
        app.CreatePerOwinContext(Of ApplicationUserManager)(AddressOf ApplicationUserManager.Create)
        app.CreatePerOwinContext(Of ApplicationSignInManager)(AddressOf ApplicationSignInManager.Create)

        ' Every 30 minutes the cookie's security stamp is checked against the stored user. If the
        ' stamp has changed, the sign-in is rejected; otherwise the identity is rebuilt through
        ' GenerateUserIdentityAsync. Requests that are not authenticated are redirected to
        ' /Account/Login.
        app.UseCookieAuthentication(New CookieAuthenticationOptions() With { _
            .AuthenticationType = DefaultAuthenticationTypes.ApplicationCookie, _
            .Provider = New CookieAuthenticationProvider() With { _
                .OnValidateIdentity = SecurityStampValidator.OnValidateIdentity(Of ApplicationUserManager, ApplicationUser)( _
                    validateInterval:=TimeSpan.FromMinutes(30), _
                    regenerateIdentity:=Function(manager, user) user.GenerateUserIdentityAsync(manager)) _
            }, _
            .LoginPath = New PathString("/Account/Login") _
        })
        ' 外部 (Google、Facebook など) ログイン プロバイダーでサインインしているユーザーに関する情報を格納するために、Cookie を使用するよう設定します
        app.UseExternalSignInCookie(DefaultAuthenticationTypes.ExternalCookie)

        ' 検証ユーザーを基礎としたログインのサード パーティ ログイン プロバイダーの生成と操作をアプリケーションで行えるよう設定します
        '二段階認証のために電話番号または電子メールによって提供される第二の要素を保存するために Cookie を使用するよう、アプリケーションを構成します
        app.UseTwoFactorSignInCookie(DefaultAuthenticationTypes.TwoFactorCookie, TimeSpan.FromMinutes(5))

        ' Lets a browser that has finished two-factor sign-in skip the second factor later on,
        ' whereas the two-factor cookie above lasts only 5 minutes.
        app.UseTwoFactorRememberBrowserCookie(DefaultAuthenticationTypes.TwoFactorRememberBrowserCookie)
    End Sub
End Class
