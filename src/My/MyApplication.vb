Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The system culture is kept before it is replaced, so "AUTO" can fall back to it.
            Global.ST5520SampleApplication.Variable.defaultlang = System.Threading.Thread.CurrentThread.CurrentCulture.ToString()
            ' Mono's settings provider saves a string setting that was never set as empty, so a default
            ' "AUTO" would read back as "" after the first Save; setting it keeps it saved as it is.
            My.Resources.Settings.Default.Language = My.Resources.Settings.Default.Language
            Dim lang As String
            If My.Resources.Settings.Default.Language = "AUTO" Then
                lang = Global.ST5520SampleApplication.Variable.defaultlang
            Else
                lang = My.Resources.Settings.Default.Language
            End If
            ' CreateSpecificCulture turns a neutral name such as "ja" into a full culture, which
            ' CurrentCulture needs.
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture(lang)
            ' The UI culture follows, so localized resources match.
            System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
        End Sub

    End Class
End Namespace
