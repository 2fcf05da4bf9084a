public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
    /// <summary>
    /// The only member here with the 273 suffix; it returns the stored Panel reference directly,
    /// and reading it takes no lock because only the setter carries the synchronization attribute.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado273 {
        get {
            return _pnlNumeroEmpregado273;
        }
        // Synchronized on an instance setter makes the runtime lock on the page object itself for
        // the whole setter, so concurrent assignments through any synchronized setter of the same
        // page run one at a time; getters are not covered and can read while a set is in progress.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // Plain store with no checks: null is accepted and later reads return null, so callers
            // must test before use.
            _pnlNumeroEmpregado273 = value;
        }
    }
    
    /// <summary>
    /// Starts the 274 group; groups 275 and 276 below repeat the same member names and types with
    /// another numeric suffix, so code filling one group must use the matching suffix on every
    /// control or it will write into the wrong group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho274 {
        get {
            return _ImgCabecalho274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // Replacing the Image here only changes which object later reads return; nothing is
            // copied from the previous instance.
            _ImgCabecalho274 = value;
        }
    }
    
    /// <summary>
    /// Label getter and setter follow the same pattern as every non-grid member of this class:
    /// unguarded read, synchronized write, no validation.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa274 {
        get {
            return _lblNomeEmpresa274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNomeEmpresa274 = value;
        }
    }
    
    /// <summary>
    /// Same plain pattern; the setter neither raises events nor touches any other member, so
    /// assignment order among these labels does not matter.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCronos274 {
        get {
            return _lblCronos274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCronos274 = value;
        }
    }
    
    /// <summary>
    /// Holds the title Label of the 274 group; a null assignment is stored as is.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblTitulo274 {
        get {
            return _lblTitulo274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblTitulo274 = value;
        }
    }
    
    /// <summary>
    /// Rotulo-prefixed and lbl-prefixed members come in pairs with matching stems, such as
    /// RotuloEmpregado274 and lblNumeroEmpregado274; each is an independent Label with its own
    /// stored reference.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado274 {
        get {
            return _RotuloEmpregado274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloEmpregado274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor for the 274 group, with no link to pnlNumeroEmpregado274 beyond the
    /// shared name stem.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado274 {
        get {
            return _lblNumeroEmpregado274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNumeroEmpregado274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor; virtual like every member here, so a derived class can override the
    /// getter or setter, and an override replaces the synchronization attribute unless it
    /// re-declares it.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador274 {
        get {
            return _RotuloSeparador274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloSeparador274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor; only the reference is kept, so any text set on the Label lives in the
    /// Label object.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNome274 {
        get {
            return _lblNome274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNome274 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblCentroCusto274 by name only; neither accessor refers to the other.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto274 {
        get {
            return _RotuloCentroCusto274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloCentroCusto274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 274 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto274 {
        get {
            return _lblCentroCusto274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCentroCusto274 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblOficina274 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloOficina274 {
        get {
            return _RotuloOficina274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloOficina274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor; null is stored without complaint.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblOficina274 {
        get {
            return _lblOficina274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblOficina274 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblAdmissao274 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao274 {
        get {
            return _RotuloAdmissao274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAdmissao274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor closing the header labels of the 274 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblAdmissao274 {
        get {
            return _lblAdmissao274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblAdmissao274 = value;
        }
    }
    
    /// <summary>
    /// Unlike the other grids in its group, this GridView's setter also moves the
    /// grdDados274_RowDataBound subscription, so the handler always follows whichever grid is
    /// currently stored.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados274 {
        get {
            return _grdDados274;
        }
        // The lock on the page object also covers the detach and attach below, so two concurrent
        // assignments cannot interleave and leave a handler on both grids.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // Detaching comes first so that a grid being replaced stops calling the handler;
            // without it, a discarded grid would still run grdDados274_RowDataBound whenever it
            // binds.
            if ((_grdDados274 != null)) {
                // A freshly built delegate removes the earlier subscription because delegates
                // compare equal by target and method; if the handler is not subscribed, the
                // removal simply does nothing.
                _grdDados274.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados274_RowDataBound);
            }
            // The new reference is stored before attaching, so the check below tests the incoming
            // value rather than the old one.
            _grdDados274 = value;
            // Assigning null skips the attach, leaving the property empty and no grid wired to the
            // handler.
            if ((_grdDados274 != null)) {
                // Example: assigning grid A, then grid B, unhooks A and hooks B, so only B fires
                // the handler; assigning A twice detaches and re-attaches it, keeping exactly one
                // subscription rather than two.
                _grdDados274.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados274_RowDataBound);
            }
        }
    }
    
    /// <summary>
    /// Plain Label accessor; the pairs from here to lblHorasSaldo274 follow the same Rotulo/lbl
    /// naming as the header pairs.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas274 {
        get {
            return _RotuloHorasPrevistas274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasPrevistas274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 274 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas274 {
        get {
            return _lblHorasPrevistas274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasPrevistas274 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblHorasTrabalhadas274 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas274 {
        get {
            return _RotuloHorasTrabalhadas274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasTrabalhadas274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor; no computation happens here, so any value shown comes from code that
    /// writes to the Label.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas274 {
        get {
            return _lblHorasTrabalhadas274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasTrabalhadas274 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblHorasSaldo274 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo274 {
        get {
            return _RotuloHorasSaldo274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasSaldo274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor; only the reference is stored.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo274 {
        get {
            return _lblHorasSaldo274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasSaldo274 = value;
        }
    }
    
    /// <summary>
    /// This grid's setter wires no event, so rows it binds do not pass through
    /// grdDados274_RowDataBound; adding a handler here would need the same detach-then-attach steps
    /// as grdDados274.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas274 {
        get {
            return _grdDadosFaltas274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosFaltas274 = value;
        }
    }
    
    /// <summary>
    /// Same as grdDadosFaltas274: store only, no row handler attached when the grid is set.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras274 {
        get {
            return _grdDadosExtras274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosExtras274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 274 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloTexto274 {
        get {
            return _RotuloTexto274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloTexto274 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor; null accepted and stored.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura274 {
        get {
            return _RotuloAssinatura274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAssinatura274 = value;
        }
    }
    
    /// <summary>
    /// Plain Panel accessor; replacing the panel does not move any child controls from the old
    /// panel to the new one.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais274 {
        get {
            return _pnlRodapeTotais274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _pnlRodapeTotais274 = value;
        }
    }
    
    /// <summary>
    /// Closes the 274 group; like pnlNumeroEmpregado273, it only stores and returns the Panel.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado274 {
        get {
            return _pnlNumeroEmpregado274;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _pnlNumeroEmpregado274 = value;
        }
    }
    
    /// <summary>
    /// Starts the 275 group, which mirrors the 274 group member for member with the 275 suffix.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho275 {
        get {
            return _ImgCabecalho275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _ImgCabecalho275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa275 {
        get {
            return _lblNomeEmpresa275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNomeEmpresa275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor; independent of lblCronos274 and lblCronos276 despite the shared stem.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCronos275 {
        get {
            return _lblCronos275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCronos275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor for the 275 title.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblTitulo275 {
        get {
            return _lblTitulo275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblTitulo275 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblNumeroEmpregado275 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado275 {
        get {
            return _RotuloEmpregado275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloEmpregado275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado275 {
        get {
            return _lblNumeroEmpregado275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNumeroEmpregado275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor; synchronized write, unguarded read.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador275 {
        get {
            return _RotuloSeparador275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloSeparador275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNome275 {
        get {
            return _lblNome275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNome275 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblCentroCusto275 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto275 {
        get {
            return _RotuloCentroCusto275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloCentroCusto275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto275 {
        get {
            return _lblCentroCusto275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCentroCusto275 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblOficina275 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloOficina275 {
        get {
            return _RotuloOficina275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloOficina275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblOficina275 {
        get {
            return _lblOficina275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblOficina275 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblAdmissao275 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao275 {
        get {
            return _RotuloAdmissao275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAdmissao275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor closing the header labels of the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblAdmissao275 {
        get {
            return _lblAdmissao275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblAdmissao275 = value;
        }
    }
    
    /// <summary>
    /// Moves the grdDados275_RowDataBound subscription with the stored grid, just as grdDados274
    /// does with its own handler; each group's grid is tied to a handler with its own suffix, never
    /// to another group's handler.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados275 {
        get {
            return _grdDados275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // The old grid is unhooked first so a replaced grid stops calling
            // grdDados275_RowDataBound.
            if ((_grdDados275 != null)) {
                _grdDados275.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados275_RowDataBound);
            }
            // The stored reference changes between detach and attach, while the instance lock is
            // held.
            _grdDados275 = value;
            // Null leaves the 275 grid unset and unwired.
            if ((_grdDados275 != null)) {
                // Re-assigning the same grid ends with a single subscription, because the detach
                // above removed the previous one.
                _grdDados275.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados275_RowDataBound);
            }
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 totals area.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas275 {
        get {
            return _RotuloHorasPrevistas275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasPrevistas275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas275 {
        get {
            return _lblHorasPrevistas275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasPrevistas275 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblHorasTrabalhadas275 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas275 {
        get {
            return _RotuloHorasTrabalhadas275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasTrabalhadas275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas275 {
        get {
            return _lblHorasTrabalhadas275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasTrabalhadas275 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblHorasSaldo275 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo275 {
        get {
            return _RotuloHorasSaldo275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasSaldo275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo275 {
        get {
            return _lblHorasSaldo275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasSaldo275 = value;
        }
    }
    
    /// <summary>
    /// Store-only GridView setter; no RowDataBound handler is attached for this grid.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas275 {
        get {
            return _grdDadosFaltas275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosFaltas275 = value;
        }
    }
    
    /// <summary>
    /// Store-only GridView setter, the same as grdDadosFaltas275.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras275 {
        get {
            return _grdDadosExtras275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosExtras275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloTexto275 {
        get {
            return _RotuloTexto275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloTexto275 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 275 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura275 {
        get {
            return _RotuloAssinatura275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAssinatura275 = value;
        }
    }
    
    /// <summary>
    /// Plain Panel accessor; only the reference is kept.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais275 {
        get {
            return _pnlRodapeTotais275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _pnlRodapeTotais275 = value;
        }
    }
    
    /// <summary>
    /// Closes the 275 group; plain Panel accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado275 {
        get {
            return _pnlNumeroEmpregado275;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _pnlNumeroEmpregado275 = value;
        }
    }
    
    /// <summary>
    /// Starts the 276 group, built from the same member list with the 276 suffix.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho276 {
        get {
            return _ImgCabecalho276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _ImgCabecalho276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa276 {
        get {
            return _lblNomeEmpresa276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNomeEmpresa276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCronos276 {
        get {
            return _lblCronos276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCronos276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor for the 276 title.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblTitulo276 {
        get {
            return _lblTitulo276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblTitulo276 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblNumeroEmpregado276 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado276 {
        get {
            return _RotuloEmpregado276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloEmpregado276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado276 {
        get {
            return _lblNumeroEmpregado276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNumeroEmpregado276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador276 {
        get {
            return _RotuloSeparador276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloSeparador276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNome276 {
        get {
            return _lblNome276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNome276 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblCentroCusto276 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto276 {
        get {
            return _RotuloCentroCusto276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloCentroCusto276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto276 {
        get {
            return _lblCentroCusto276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCentroCusto276 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblOficina276 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloOficina276 {
        get {
            return _RotuloOficina276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloOficina276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblOficina276 {
        get {
            return _lblOficina276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblOficina276 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblAdmissao276 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao276 {
        get {
            return _RotuloAdmissao276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAdmissao276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor closing the header labels of the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblAdmissao276 {
        get {
            return _lblAdmissao276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblAdmissao276 = value;
        }
    }
    
    /// <summary>
    /// The third grid with a moving subscription, here to grdDados276_RowDataBound; the same
    /// detach, store, attach order applies.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados276 {
        get {
            return _grdDados276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // Unhooking the outgoing grid prevents it from still invoking the handler after
            // replacement.
            if ((_grdDados276 != null)) {
                _grdDados276.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados276_RowDataBound);
            }
            // Stored between detach and attach so the null check below tests the incoming grid.
            _grdDados276 = value;
            // A null value leaves no grid subscribed.
            if ((_grdDados276 != null)) {
                // Exactly one subscription results, whether the grid is new or the same one
                // assigned again.
                _grdDados276.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados276_RowDataBound);
            }
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 totals area.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas276 {
        get {
            return _RotuloHorasPrevistas276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasPrevistas276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas276 {
        get {
            return _lblHorasPrevistas276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasPrevistas276 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblHorasTrabalhadas276 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas276 {
        get {
            return _RotuloHorasTrabalhadas276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasTrabalhadas276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas276 {
        get {
            return _lblHorasTrabalhadas276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasTrabalhadas276 = value;
        }
    }
    
    /// <summary>
    /// Paired with lblHorasSaldo276 by name; plain accessor.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo276 {
        get {
            return _RotuloHorasSaldo276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasSaldo276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo276 {
        get {
            return _lblHorasSaldo276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasSaldo276 = value;
        }
    }
    
    /// <summary>
    /// Store-only GridView setter; rows of this grid bypass grdDados276_RowDataBound.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas276 {
        get {
            return _grdDadosFaltas276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosFaltas276 = value;
        }
    }
    
    /// <summary>
    /// Store-only GridView setter, the same as grdDadosFaltas276.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras276 {
        get {
            return _grdDadosExtras276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosExtras276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloTexto276 {
        get {
            return _RotuloTexto276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloTexto276 = value;
        }
    }
    
    /// <summary>
    /// Plain Label accessor in the 276 group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura276 {
        get {
            return _RotuloAssinatura276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAssinatura276 = value;
        }
    }
    
    /// <summary>
    /// Last member of the class; a plain Panel accessor like the other footer panels.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais276 {
        get {
            return _pnlRodapeTotais276;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // Writes under the page-instance lock like every other setter here.
            _pnlRodapeTotais276 = value;
        }
    }
}
