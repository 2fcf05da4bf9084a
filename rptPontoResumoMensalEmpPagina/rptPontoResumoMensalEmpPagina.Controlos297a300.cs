public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
    
    /// <summary>
    /// Panel closing out the 297 block; it is the only 297 member in this class. The remaining
    /// members form three sets suffixed 298, 299 and 300. The 298 and 299 sets are each followed by
    /// a pnlNumeroEmpregado panel with their own suffix, just as this panel precedes the 298 set.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado297 {get; set;}
    
    /// <summary>
    /// The three sets repeat the same members in the same order with no shared code, so a change
    /// made to one set is not carried over to the other two.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblCronos298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblTitulo298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblNome298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloOficina298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblOficina298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblAdmissao298 {get; set;}
    
    /// <summary>
    /// Backing field written out explicitly so the setter can detach the handler from the grid it
    /// held before. It starts null, so the getter returns null until a grid is assigned.
    /// </summary>
    private System.Web.UI.WebControls.GridView _grdDados298;
    
    /// <summary>
    /// Assigning this property moves the RowDataBound subscription: grdDados298_RowDataBound is
    /// removed from the previous grid and attached to the new one. The handler therefore follows
    /// whichever grid this property currently holds.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados298 {
        get {
            return this._grdDados298;
        }
        set {
            // Null check covers the first assignment, when no grid is held yet. Removing with a
            // new delegate instance works because delegate removal matches on target and method,
            // not on the instance.
            if ((this._grdDados298 != null)) {
                this._grdDados298.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados298_RowDataBound);
            }
            // Stored before subscribing so the second check tests the new value. Assigning null
            // therefore only detaches and leaves nothing subscribed.
            this._grdDados298 = value;
            if ((this._grdDados298 != null)) {
                // Re-assigning the same grid first unsubscribes and then subscribes, so the
                // handler ends up attached once, not twice.
                this._grdDados298.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados298_RowDataBound);
            }
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo298 {get; set;}
    
    /// <summary>
    /// Unlike grdDados298, the Faltas and Extras grids are plain auto-properties, so assigning them
    /// wires no event. Any row handling for them would have to be attached elsewhere.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloTexto298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais298 {get; set;}
    
    /// <summary>
    /// Panel with the 298 suffix, placed after pnlRodapeTotais298 and ahead of the 299 set.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado298 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblCronos299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblTitulo299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblNome299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloOficina299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblOficina299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblAdmissao299 {get; set;}
    
    /// <summary>
    /// Separate field per numbered grid, so each set's grid subscription is tracked independently
    /// of the others.
    /// </summary>
    private System.Web.UI.WebControls.GridView _grdDados299;
    
    /// <summary>
    /// Same handler-switching setter as grdDados298, bound to grdDados299_RowDataBound. Each
    /// numbered grid targets its own handler, so a copied set must also rename the handler it
    /// names, or that grid's rows are sent to another set's method.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados299 {
        get {
            return this._grdDados299;
        }
        set {
            if ((this._grdDados299 != null)) {
                // Detach happens before the field is overwritten, since after the assignment the
                // old grid can no longer be reached.
                this._grdDados299.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados299_RowDataBound);
            }
            this._grdDados299 = value;
            if ((this._grdDados299 != null)) {
                this._grdDados299.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados299_RowDataBound);
            }
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo299 {get; set;}
    
    /// <summary>
    /// Like the 298 pair, these 299 grids get no RowDataBound wiring in this class.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloTexto299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais299 {get; set;}
    
    /// <summary>
    /// Panel with the 299 suffix, sitting between pnlRodapeTotais299 and the 300 set.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado299 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblCronos300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblTitulo300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblNome300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloOficina300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblOficina300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblAdmissao300 {get; set;}
    
    private System.Web.UI.WebControls.GridView _grdDados300;
    
    /// <summary>
    /// Third copy of the subscription-moving setter, tied to grdDados300_RowDataBound. The
    /// remove/assign/add order must be kept, or the old grid keeps raising into the page or the new
    /// grid never does.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados300 {
        get {
            return this._grdDados300;
        }
        set {
            if ((this._grdDados300 != null)) {
                this._grdDados300.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados300_RowDataBound);
            }
            this._grdDados300 = value;
            // Once this check passes, every grid assigned here calls grdDados300_RowDataBound for
            // each row it binds.
            if ((this._grdDados300 != null)) {
                this._grdDados300.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados300_RowDataBound);
            }
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo300 {get; set;}
    
    /// <summary>
    /// Plain auto-properties again, with no event attached on assignment.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloTexto300 {get; set;}
    
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura300 {get; set;}
    
    /// <summary>
    /// Last member of the 300 set. No pnlNumeroEmpregado300 follows it in this class.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais300 {get; set;}
}
