''' <summary>
''' Una prueba por trabajo del programa, desde la ventana principal como la abre Sub Main.
''' </summary>
Public Class PruebasTrabajos

    Public Sub New()
        BaseDatos.Preparar()
    End Sub

    <Fact>
    Public Sub Inicio_MuestraLaSeleccionConElCicloActual()
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana()
                         Assert.True(ventana.tlpAccion.Visible)
                         Assert.False(ventana.TabDatos.Visible)
                         Assert.Equal("¿ Qué desea registrar ?", ventana.Label3.Text)
                         Assert.False(ventana.rbProceso.Checked OrElse ventana.rbCiclo.Checked)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub CiclosRegistrados_SeMuestranAlElegirCicloEscolar()
        InsertarCiclo("2026-2027", "S1", #8/1/2026#, #1/31/2027#)
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana()
                         ventana.rbCiclo.Checked = True
                         Application.DoEvents()
                         Assert.True(ventana.TabDatos.Visible)
                         Assert.Same(ventana.tab_Calendario, ventana.TabDatos.SelectedTab)
                         Dim grid = ventana.FormularioCicloControl1.dgvRegistros
                         Assert.Equal(1, grid.Rows.Count)
                         Assert.Equal("2026-2027", grid.Rows(0).Cells("clave_ciclo_escolar").Value)
                     End Using
                 End Sub)
    End Sub
End Class
