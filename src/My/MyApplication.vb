' Sets up application startup so that libraries carried as embedded resources can be loaded from
' memory, and prepares the culture and the login window before any form opens. The first Startup
' handler installs ResolveAssemblies, which the runtime calls when it cannot find a library on
' disk. The second handler sets the thread cultures and forces the login window's shared
' constructor to run early. CloseAllForm is a separate helper that disposes every open form.
Imports System.Reflection
Namespace My
Partial Class MyApplication

    Private Sub AppStart(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        ' Registration happens inside Startup, so a library requested before this handler runs
        ' gets no help from the resource lookup.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf ResolveAssemblies
    End Sub
    ''' <summary>
    ''' Runs only after normal probing fails to find an assembly. Matching is on the simple name
    ''' alone, so any requested version, culture or public key is accepted. A library already loaded
    ''' is handed back rather than loaded again. An unlisted name returns Nothing, and the runtime
    ''' raises its usual load failure.
    ''' </summary>
    Private Function ResolveAssemblies(ByVal sender As Object, ByVal e As ResolveEventArgs) As Assembly
        Dim ReferenceAssembly As Assembly = Nothing
        ' Parsing the requested display name strips its version, culture and key parts; for
        ' example "DevExpress.Data.v14.1, Version=..., Culture=neutral, PublicKeyToken=..." yields
        ' the simple name "DevExpress.Data.v14.1" used in every comparison below.
        Dim an As New AssemblyName(e.Name)
        ReferenceAssembly = Array.Find(AppDomain.CurrentDomain.GetAssemblies(), Function(a) a.GetName().Name = an.Name)
        If ReferenceAssembly IsNot Nothing Then Return ReferenceAssembly
        ' Each branch pairs one simple name with the byte-array resource holding that library, so
        ' adding a library needs both a new branch here and a matching resource.
        If an.Name = "ASMESLIB" Then
            ' An assembly loaded from bytes has no file location, and each such load yields a
            ' separate copy, which is why the search of loaded assemblies comes first.
            ReferenceAssembly = Assembly.Load(My.Resources.ASMESLIB)
        ElseIf an.Name = "DevExpress.BonusSkins.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_BonusSkins_v14_1)
        ElseIf an.Name = "DevExpress.Charts.v14.1.Core" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_Charts_v14_1_Core)
        ElseIf an.Name = "DevExpress.Data.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_Data_v14_1)
        ElseIf an.Name = "DevExpress.Printing.v14.1.Core" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_Printing_v14_1_Core)
        ElseIf an.Name = "DevExpress.RichEdit.v14.1.Core" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_RichEdit_v14_1_Core)
        ElseIf an.Name = "DevExpress.Utils.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_Utils_v14_1)
        ElseIf an.Name = "DevExpress.XtraBars.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraBars_v14_1)
        ElseIf an.Name = "DevExpress.XtraCharts.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraCharts_v14_1)
        ElseIf an.Name = "DevExpress.XtraCharts.v14.1.UI" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraCharts_v14_1_UI)
        ElseIf an.Name = "DevExpress.XtraEditors.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraEditors_v14_1)
        ElseIf an.Name = "DevExpress.XtraGrid.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraGrid_v14_1)
        ElseIf an.Name = "DevExpress.XtraLayout.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraLayout_v14_1)
        ElseIf an.Name = "DevExpress.XtraPrinting.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraPrinting_v14_1)
        ElseIf an.Name = "DevExpress.XtraRichEdit.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraRichEdit_v14_1)
        ElseIf an.Name = "DevExpress.XtraScheduler.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraScheduler_v14_1)
        ElseIf an.Name = "DevExpress.XtraVerticalGrid.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraVerticalGrid_v14_1)
        ElseIf an.Name = "DevExpress.XtraWizard.v14.1" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraWizard_v14_1)
        ElseIf an.Name = "DevExpress.XtraScheduler.v14.1.Core" Then
            ReferenceAssembly = Assembly.Load(My.Resources.DevExpress_XtraScheduler_v14_1_Core)
        End If
        Return ReferenceAssembly
    End Function

    Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        ' Culture comes from the application object; assigning both properties makes resource
        ' lookups for UI text follow the same culture as number and date formatting.
        Threading.Thread.CurrentThread.CurrentCulture = Culture
        Threading.Thread.CurrentThread.CurrentUICulture = Culture
        ' The login window's shared constructor (the update check) may End the program: it runs
        ' here, before My.Forms allocates the window, or Mono's exit waits on that unbuilt window.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(FXForms.DFLogin).TypeHandle)
    End Sub
    Public Sub CloseAllForm()
        ' Any exception ends the loop and is discarded, so forms after the one that failed stay
        ' open.
        Try
            Dim mformlist As New List(Of Form)
            ' The forms are copied into a list first because disposing a form removes it from
            ' OpenForms, and changing that collection while looping over it would throw.
            For Each frm As Form In My.Application.OpenForms
                mformlist.Add(frm)
            Next
            For Each frm As Form In mformlist
                frm.Dispose()
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
