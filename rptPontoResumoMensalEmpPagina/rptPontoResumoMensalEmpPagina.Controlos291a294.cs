public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
    /// <summary>
    /// Holds the grid behind grdDados292. The property setter writes it, and that setter also moves
    /// the RowDataBound subscription to whichever grid the field ends up holding.
    /// </summary>
    private System.Web.UI.WebControls.GridView _grdDados292;

    /// <summary>
    /// Holds the grid behind grdDados293, written by that property's setter so the
    /// grdDados293_RowDataBound subscription always matches the stored grid.
    /// </summary>
    private System.Web.UI.WebControls.GridView _grdDados293;

    /// <summary>
    /// Holds the grid behind grdDados294, written by that property's setter so the
    /// grdDados294_RowDataBound subscription always matches the stored grid.
    /// </summary>
    private System.Web.UI.WebControls.GridView _grdDados294;

    /// <summary>
    /// Plain auto-property that only stores the control reference. Like every auto-property in this
    /// class, setting it attaches no event handler.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado291 {
        get;
        set;
    }

    /// <summary>
    /// The members from here to pnlNumeroEmpregado292 form the 292 set. It holds a header image,
    /// caption and value labels, a main grid with an attached row handler, two further grids, and
    /// two panels. The 293 and 294 sets below repeat the same sequence of types and name stems,
    /// changing only the numeric suffix.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblTitulo292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblNome292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao292 {
        get;
        set;
    }

    /// <summary>
    /// The getter returns the backing field. The setter swaps the grid while keeping
    /// grdDados292_RowDataBound attached to exactly the stored grid. The property is virtual, so an
    /// override that skips this setter body would also skip the event wiring.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados292 {
        get {
            return this._grdDados292;
        }
        set {
            // The handler is detached from the old grid first; otherwise the discarded grid would
            // keep calling back into this page. Detaching first also keeps a repeated assignment
            // harmless. For example, assigning grid A when the field is null skips this step,
            // stores A and attaches once. Assigning A again detaches, stores A and attaches again,
            // so A still raises the handler once per row.
            if (this.grdDados292 != null) {
                this.grdDados292.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados292_RowDataBound);
            }
            this._grdDados292 = value;
            // The null check reads the property again, so it tests the newly stored value.
            // Assigning null detaches the old grid above and then leaves nothing attached.
            if (this.grdDados292 != null) {
                this.grdDados292.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados292_RowDataBound);
            }
        }
    }

    /// <summary>
    /// The Horas caption/value label pairs are plain stored references. Any text they show is set
    /// by members outside this file.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo292 {
        get;
        set;
    }

    /// <summary>
    /// grdDadosFaltas292 and grdDadosExtras292 are auto-properties, so, unlike grdDados292,
    /// assigning them attaches no RowDataBound handler here.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloTexto292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura292 {
        get;
        set;
    }

    /// <summary>
    /// The two 292 panels are stored as plain references with no behaviour attached in this file.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais292 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado292 {
        get;
        set;
    }

    /// <summary>
    /// The 293 set starts here and mirrors the 292 set member for member.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblTitulo293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblNome293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao293 {
        get;
        set;
    }

    /// <summary>
    /// This setter works the same way as the grdDados292 setter, but for grdDados293_RowDataBound.
    /// It detaches from the old grid, stores the value, and attaches only when the new value is not
    /// null, so reassigning the same grid leaves a single subscription.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados293 {
        get {
            return this._grdDados293;
        }
        set {
            // Detaching before the field changes stops a replaced grid from still raising
            // grdDados293_RowDataBound on this page.
            if (this.grdDados293 != null) {
                this.grdDados293.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados293_RowDataBound);
            }
            this._grdDados293 = value;
            if (this.grdDados293 != null) {
                this.grdDados293.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados293_RowDataBound);
            }
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo293 {
        get;
        set;
    }

    /// <summary>
    /// These two grids have no handler wiring in this file, in contrast to grdDados293 above.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloTexto293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura293 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais293 {
        get;
        set;
    }

    /// <summary>
    /// pnlNumeroEmpregado293 closes the 293 set, matching the position of pnlNumeroEmpregado292 in
    /// the 292 set.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado293 {
        get;
        set;
    }

    /// <summary>
    /// The 294 set starts here and repeats the same member order as the 292 and 293 sets.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblTitulo294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblNome294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao294 {
        get;
        set;
    }

    /// <summary>
    /// This setter works the same way as the grdDados292 setter, but for grdDados294_RowDataBound.
    /// Only the grid currently in _grdDados294 stays subscribed, and a null value leaves no grid
    /// subscribed.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados294 {
        get {
            return this._grdDados294;
        }
        set {
            // Detaching comes first, before _grdDados294 changes, because afterwards the old grid
            // can no longer be reached through this property to remove the handler.
            if (this.grdDados294 != null) {
                this.grdDados294.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados294_RowDataBound);
            }
            this._grdDados294 = value;
            // Attaching happens after the store, so the handler is bound to the new grid. A null
            // value skips this step.
            if (this.grdDados294 != null) {
                this.grdDados294.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados294_RowDataBound);
            }
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo294 {
        get;
        set;
    }

    /// <summary>
    /// grdDadosFaltas294 and grdDadosExtras294 are plain auto-properties. Any row-level handling
    /// for them would have to be attached elsewhere.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloTexto294 {
        get;
        set;
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura294 {
        get;
        set;
    }

    /// <summary>
    /// pnlRodapeTotais294 is the last member of the class, a plain stored panel reference like the
    /// other Panel properties.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais294 {
        get;
        set;
    }
}
