Partial Class MDIClientes2
    Inherits MetroFramework.Forms.MetroForm

    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem38 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem42 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CotizaciónDeMonedasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FacturasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PagaréToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CobrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosRegistradosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChequesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtractoDeCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LímitesDeCréditoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanillaCobranzaYCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlDeDocumentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResumenDeIVAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DébitosPorTipoDeComprobanteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentosPendientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentosPendientesNuevoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentosAVencerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentosVencidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AntigüedadDeSaldosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProyecciónDeAntigüedadDeSaldoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorFechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormaDeCobroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetencionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadísticoDeCobrosAClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadísticosDeRecibosPorClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorFechaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorCobradorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RendiciónDeCobranzasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnticiposPendientesDeAplicaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnticiposAplicadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiferenciaDeCambioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlDeDocumentosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiferidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
