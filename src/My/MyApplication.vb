' Loads four interop assemblies from embedded resources whenever the runtime fails to find them,
' through a resolve handler attached at application startup.
Imports System.Reflection

Namespace My

    Partial Class MyApplication

        Private Sub AppStart(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The runtime calls this handler only after its normal probing fails.
            AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf ResolveAssemblies
        End Sub

        Private Function ResolveAssemblies(ByVal sender As Object, ByVal e As System.ResolveEventArgs) As Assembly

            ' Only the simple name is compared, so the requested version, culture and key token
            ' are ignored.
            Dim requested As New AssemblyName(e.Name)

            If requested.Name = "Interop.OposCashDrawer_1_6_Lib" Then
                Return Assembly.Load(My.Resources.Interop_OposCashDrawer_1_6_Lib)
            End If

            If requested.Name = "Interop.OposLineDisplay_1_6_Lib" Then
                Return Assembly.Load(My.Resources.Interop_OposLineDisplay_1_6_Lib)
            End If

            If requested.Name = "Interop.OposMSR_1_6_Lib" Then
                Return Assembly.Load(My.Resources.Interop_OposMSR_1_6_Lib)
            End If

            If requested.Name = "Interop.OposPOSPrinter_CCO" Then
                Return Assembly.Load(My.Resources.Interop_OposPOSPrinter_CCO)
            End If



            ' Any other name gets Nothing, so the runtime raises its usual load failure.
            Return Nothing

        End Function

    End Class
End Namespace
