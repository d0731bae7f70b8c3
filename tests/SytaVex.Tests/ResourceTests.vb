Imports System.Reflection
Imports Xunit

''' <summary>
''' The embedded resources of SytaVex: the resource sets that the forms' designers read through a
''' ComponentResourceManager.
''' </summary>
Public Class ResourceTests
    Private Shared ReadOnly Programm As Assembly = GetType(SytaVex.frmPing).Assembly

    <Fact>
    Public Sub FormulareLadenIhreRessourcen()
        Dim geöffnet As New List(Of String)
        For Each name In Programm.GetManifestResourceNames()
            ' frmMain hosts the WPF ribbon, which Mono cannot load.
            If Not name.EndsWith(".resources") OrElse name = "SytaVex.frmMain.resources" Then Continue For
            Dim typ = Programm.GetType(name.Substring(0, name.Length - ".resources".Length))
            If typ Is Nothing OrElse Not GetType(Form).IsAssignableFrom(typ) Then Continue For
            Dim konstruktor = typ.GetConstructors()(0)
            Dim argumente = konstruktor.GetParameters().Select(Function(p) If(p.IsOptional, p.DefaultValue, If(p.ParameterType Is GetType(String), "", If(p.ParameterType.IsValueType, Activator.CreateInstance(p.ParameterType), Nothing)))).ToArray()
            DirectCast(konstruktor.Invoke(argumente), Form).Dispose()
            geöffnet.Add(typ.Name)
        Next
        ' 27 designers read resources; all but frmMain are created here.
        Assert.InRange(geöffnet.Count, 26, Integer.MaxValue)
    End Sub
End Class
