/*
 * Holds the server controls for report page groups 255 to 258 of one ASP.NET page as protected
 * virtual properties over private backing fields, one property per control. Each setter carries
 * MethodImplOptions.Synchronized, so a write locks on the page instance, while getters read the
 * field with no lock. The three grdDados properties do more than store a reference: assigning one
 * removes its grdDadosNNN_RowDataBound handler from the grid being replaced and adds it to the new
 * grid, so the handler moves with whichever grid the property holds. The page also implements
 * IRequiresSessionState, which gives its requests read-write session access. Warning CS1591, about
 * public or protected members that have no XML documentation, is suppressed for the class and
 * restored after its closing brace.
 */
#pragma warning disable 1591

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
    
    #pragma warning disable 1591

    /// <summary>
    /// This is the only control with the 255 suffix in this file. The 256 and 257 groups each end
    /// with their own pnlNumeroEmpregado panel, placed after that group's pnlRodapeTotais panel, so
    /// this panel closes the 255 group in the same position.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado255 {
        get {
            return this._pnlNumeroEmpregado255;
        }
        // Synchronized on an instance accessor makes the runtime lock on this page object for the
        // length of the set. Two writers on the same page therefore run one after the other. The
        // getter above has no such attribute, so a read never waits for a writer.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._pnlNumeroEmpregado255 = value;
        }
    }
    
    /// <summary>
    /// The 256 group starts here, and the 257 group repeats its order: header image, three header
    /// labels, employee detail labels, the main grid, the hour total labels, two more grids, two
    /// text labels and the footer panel, then the employee number panel.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho256 {
        get {
            return this._ImgCabecalho256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._ImgCabecalho256 = value;
        }
    }
    
    /// <summary>
    /// Like the header image before it, this label is a plain stored reference. Assigning a new
    /// Label replaces the field and nothing else; no event, style or text is carried over from the
    /// old control.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa256 {
        get {
            return this._lblNomeEmpresa256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblNomeEmpresa256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblCronos256 {
        get {
            return this._lblCronos256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblCronos256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblTitulo256 {
        get {
            return this._lblTitulo256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblTitulo256 = value;
        }
    }
    
    /// <summary>
    /// Detail labels come in pairs that share a suffix, a Rotulo... label followed by an lbl...
    /// label of the same stem, for example RotuloCentroCusto256 then lblCentroCusto256. Renaming
    /// one side of a pair means renaming it in each of the 256, 257 and 258 groups to keep them in
    /// step.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado256 {
        get {
            return this._RotuloEmpregado256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloEmpregado256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado256 {
        get {
            return this._lblNumeroEmpregado256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblNumeroEmpregado256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador256 {
        get {
            return this._RotuloSeparador256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloSeparador256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblNome256 {
        get {
            return this._lblNome256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblNome256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto256 {
        get {
            return this._RotuloCentroCusto256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloCentroCusto256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto256 {
        get {
            return this._lblCentroCusto256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblCentroCusto256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloOficina256 {
        get {
            return this._RotuloOficina256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloOficina256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblOficina256 {
        get {
            return this._lblOficina256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblOficina256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao256 {
        get {
            return this._RotuloAdmissao256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloAdmissao256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblAdmissao256 {
        get {
            return this._lblAdmissao256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblAdmissao256 = value;
        }
    }
    
    /// <summary>
    /// Of the three GridView properties in the 256 group, this is the only one whose setter
    /// subscribes an event. grdDadosFaltas256 and grdDadosExtras256 only store the reference.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados256 {
        get {
            return this._grdDados256;
        }
        // The lock covers the whole detach, store and attach sequence. Another synchronized setter
        // on the same page cannot see the field after the old grid has lost its handler but before
        // the new one has gained it.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // On the first assignment the field is still null, and removing a handler from a null
            // reference would throw NullReferenceException, so the removal is skipped.
            if ((this._grdDados256 != null)) {
                // The removal builds a fresh delegate, and it still matches the one added earlier
                // because delegate equality compares target and method. If the same grid is
                // assigned twice, this line removes its one subscription and the add below
                // restores it, leaving exactly one handler rather than two.
                this._grdDados256.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados256_RowDataBound);
            }
            // The field is overwritten only after the old grid has been unsubscribed, because from
            // this line on the old reference is gone and could no longer be detached.
            this._grdDados256 = value;
            // The second check tests the new value. Assigning null therefore detaches the old grid
            // and attaches nothing, and the property ends with no grid and no subscription.
            if ((this._grdDados256 != null)) {
                // Worked case: assign grid A and A gets the handler. Assign grid B and A loses it
                // while B gains it. Assign null and B loses it. At most one grid held through this
                // property is subscribed at a time.
                this._grdDados256.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados256_RowDataBound);
            }
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas256 {
        get {
            return this._RotuloHorasPrevistas256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloHorasPrevistas256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas256 {
        get {
            return this._lblHorasPrevistas256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblHorasPrevistas256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas256 {
        get {
            return this._RotuloHorasTrabalhadas256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloHorasTrabalhadas256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas256 {
        get {
            return this._lblHorasTrabalhadas256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblHorasTrabalhadas256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo256 {
        get {
            return this._RotuloHorasSaldo256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloHorasSaldo256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo256 {
        get {
            return this._lblHorasSaldo256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblHorasSaldo256 = value;
        }
    }
    
    /// <summary>
    /// Unlike grdDados256, this setter subscribes no event, so replacing the grid carries no
    /// handler from the old control to the new one. Any row events for this grid must be wired
    /// somewhere other than this property.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas256 {
        get {
            return this._grdDadosFaltas256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._grdDadosFaltas256 = value;
        }
    }
    
    /// <summary>
    /// The setter has the same plain store as the grid above it. The Synchronized attribute still
    /// serializes writes, but nothing is detached or attached.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras256 {
        get {
            return this._grdDadosExtras256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._grdDadosExtras256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloTexto256 {
        get {
            return this._RotuloTexto256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloTexto256 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura256 {
        get {
            return this._RotuloAssinatura256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloAssinatura256 = value;
        }
    }
    
    /// <summary>
    /// This footer panel is the last control in the 256 group that the group's text labels lead up
    /// to. Like the other panels, it is stored without any event wiring.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais256 {
        get {
            return this._pnlRodapeTotais256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._pnlRodapeTotais256 = value;
        }
    }
    
    /// <summary>
    /// This panel closes the 256 group, directly after the footer panel. That placement matches
    /// pnlNumeroEmpregado255 and pnlNumeroEmpregado257.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado256 {
        get {
            return this._pnlNumeroEmpregado256;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._pnlNumeroEmpregado256 = value;
        }
    }
    
    /// <summary>
    /// The 257 group begins here. It has the same member list and order as the 256 group, with the
    /// suffix changed on every property and backing field.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho257 {
        get {
            return this._ImgCabecalho257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._ImgCabecalho257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa257 {
        get {
            return this._lblNomeEmpresa257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblNomeEmpresa257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblCronos257 {
        get {
            return this._lblCronos257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblCronos257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblTitulo257 {
        get {
            return this._lblTitulo257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblTitulo257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado257 {
        get {
            return this._RotuloEmpregado257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloEmpregado257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado257 {
        get {
            return this._lblNumeroEmpregado257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblNumeroEmpregado257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador257 {
        get {
            return this._RotuloSeparador257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloSeparador257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblNome257 {
        get {
            return this._lblNome257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblNome257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto257 {
        get {
            return this._RotuloCentroCusto257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloCentroCusto257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto257 {
        get {
            return this._lblCentroCusto257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblCentroCusto257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloOficina257 {
        get {
            return this._RotuloOficina257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloOficina257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblOficina257 {
        get {
            return this._lblOficina257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblOficina257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao257 {
        get {
            return this._RotuloAdmissao257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloAdmissao257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblAdmissao257 {
        get {
            return this._lblAdmissao257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblAdmissao257 = value;
        }
    }
    
    /// <summary>
    /// Each group binds its own handler, grdDados257_RowDataBound here, rather than one shared
    /// method. Changing the handler for this grid therefore leaves the 256 and 258 grids untouched.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados257 {
        get {
            return this._grdDados257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // The removal and the addition below both name grdDados257_RowDataBound. They must
            // name the same method, otherwise replacing the grid would leave the old control still
            // subscribed.
            if ((this._grdDados257 != null)) {
                this._grdDados257.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados257_RowDataBound);
            }
            // When the old grid was non-null, it has already been detached by the time this store
            // runs.
            this._grdDados257 = value;
            // When value is null, this check fails and the property is left empty with no
            // subscription.
            if ((this._grdDados257 != null)) {
                this._grdDados257.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados257_RowDataBound);
            }
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas257 {
        get {
            return this._RotuloHorasPrevistas257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloHorasPrevistas257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas257 {
        get {
            return this._lblHorasPrevistas257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblHorasPrevistas257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas257 {
        get {
            return this._RotuloHorasTrabalhadas257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloHorasTrabalhadas257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas257 {
        get {
            return this._lblHorasTrabalhadas257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblHorasTrabalhadas257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo257 {
        get {
            return this._RotuloHorasSaldo257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloHorasSaldo257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo257 {
        get {
            return this._lblHorasSaldo257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblHorasSaldo257 = value;
        }
    }
    
    /// <summary>
    /// This grid is stored without event wiring, just like grdDadosFaltas256. Only the grdDados
    /// grid in each group has a setter that touches RowDataBound.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas257 {
        get {
            return this._grdDadosFaltas257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._grdDadosFaltas257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras257 {
        get {
            return this._grdDadosExtras257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._grdDadosExtras257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloTexto257 {
        get {
            return this._RotuloTexto257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloTexto257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura257 {
        get {
            return this._RotuloAssinatura257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloAssinatura257 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais257 {
        get {
            return this._pnlRodapeTotais257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._pnlRodapeTotais257 = value;
        }
    }
    
    /// <summary>
    /// This panel is the last member of the 257 group, in the same place as pnlNumeroEmpregado256
    /// in its group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado257 {
        get {
            return this._pnlNumeroEmpregado257;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._pnlNumeroEmpregado257 = value;
        }
    }
    
    /// <summary>
    /// The 258 group begins here with the same order as 256 and 257. In this file it ends at
    /// pnlRodapeTotais258, with no pnlNumeroEmpregado258 property following it.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho258 {
        get {
            return this._ImgCabecalho258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._ImgCabecalho258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa258 {
        get {
            return this._lblNomeEmpresa258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblNomeEmpresa258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblCronos258 {
        get {
            return this._lblCronos258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblCronos258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblTitulo258 {
        get {
            return this._lblTitulo258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblTitulo258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado258 {
        get {
            return this._RotuloEmpregado258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloEmpregado258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado258 {
        get {
            return this._lblNumeroEmpregado258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblNumeroEmpregado258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador258 {
        get {
            return this._RotuloSeparador258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloSeparador258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblNome258 {
        get {
            return this._lblNome258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblNome258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto258 {
        get {
            return this._RotuloCentroCusto258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloCentroCusto258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto258 {
        get {
            return this._lblCentroCusto258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblCentroCusto258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloOficina258 {
        get {
            return this._RotuloOficina258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloOficina258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblOficina258 {
        get {
            return this._lblOficina258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblOficina258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao258 {
        get {
            return this._RotuloAdmissao258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloAdmissao258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblAdmissao258 {
        get {
            return this._lblAdmissao258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblAdmissao258 = value;
        }
    }
    
    /// <summary>
    /// The property is virtual, so a derived class may override it. An override whose setter does
    /// not call this one bypasses both the lock and the move of grdDados258_RowDataBound between
    /// grids.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados258 {
        get {
            return this._grdDados258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // As in the other two grid setters, the null test keeps the first assignment, when no
            // grid has been stored yet, from failing on the removal.
            if ((this._grdDados258 != null)) {
                this._grdDados258.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados258_RowDataBound);
            }
            // Between the removal above and the addition below, no grid held by this property is
            // subscribed. The Synchronized lock keeps other setters on this page from running
            // inside that gap.
            this._grdDados258 = value;
            // Assigning the grid that is already stored ends here with one subscription, because
            // the removal above took away the earlier one.
            if ((this._grdDados258 != null)) {
                this._grdDados258.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados258_RowDataBound);
            }
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas258 {
        get {
            return this._RotuloHorasPrevistas258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloHorasPrevistas258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas258 {
        get {
            return this._lblHorasPrevistas258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblHorasPrevistas258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas258 {
        get {
            return this._RotuloHorasTrabalhadas258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloHorasTrabalhadas258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas258 {
        get {
            return this._lblHorasTrabalhadas258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblHorasTrabalhadas258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo258 {
        get {
            return this._RotuloHorasSaldo258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloHorasSaldo258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo258 {
        get {
            return this._lblHorasSaldo258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._lblHorasSaldo258 = value;
        }
    }
    
    /// <summary>
    /// The RowDataBound handling at the grdDados258 property does not extend to this grid or to
    /// grdDadosExtras258. Both setters only store the reference.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas258 {
        get {
            return this._grdDadosFaltas258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._grdDadosFaltas258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras258 {
        get {
            return this._grdDadosExtras258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._grdDadosExtras258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloTexto258 {
        get {
            return this._RotuloTexto258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloTexto258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura258 {
        get {
            return this._RotuloAssinatura258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._RotuloAssinatura258 = value;
        }
    }
    
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais258 {
        get {
            return this._pnlRodapeTotais258;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            this._pnlRodapeTotais258 = value;
        }
    }
}
#pragma warning restore 1591
