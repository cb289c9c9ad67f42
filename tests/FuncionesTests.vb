''' <summary>The flight time that the booking forms show.</summary>
Public Class FuncionesTests
    <Fact>
    Public Sub Tiempo_EnHorasYMinutos()
        Assert.Equal("2:15", Tiempo(400, 900))
        Assert.Equal("0:04", Tiempo(450, 30))
    End Sub
End Class
