/*
 * Gives typed access to single rows of several tables in the dataset, where each property reads or
 * writes one cell through the DataRow indexer. The cell is found by a DataColumn object taken from
 * the row's typed table, not by column name or position. Getters cast the stored object to the
 * column's C# type. Where a column may hold DBNull, the failed cast is caught and rethrown as
 * StrongTypingException naming the column and table, and that column also gets an Is…Null test and
 * a Set…Null writer, so callers test before they read. Rows with a constructor here store their
 * typed table once, and all their accessors then read columns from that stored reference.
 */
namespace ImprimeMapaDeHorarioDelProfesor {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class escolarDataSet : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class ImprimeMapasDeHorariosRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Exposes the clave_ciclo_escolar cell as a string, found by its column object, so the
            /// lookup does not change if columns are reordered. DebuggerNonUserCode makes the
            /// debugger step over this accessor under Just My Code, as it does for every accessor
            /// below.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_ciclo_escolar {
                get {
                    try {
                        // The getter never returns DBNull: it either returns the stored string or
                        // throws. When the cell holds DBNull, the explicit cast throws
                        // InvalidCastException. Code that may meet a missing value must call
                        // Isclave_ciclo_escolarNull first, because checking the result for null
                        // would never see the DBNull case.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.clave_ciclo_escolarColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The new exception names the column and table, and passes the
                        // InvalidCastException on as its inner exception, so the failed cast still
                        // shows in the stack trace.
                        throw new global::System.Data.StrongTypingException("The value for column \'clave_ciclo_escolar\' in table \'ImprimeMapasDeHorarios\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    // Writing through the DataRow indexer raises the table's column-changing and
                    // column-changed events and marks the row as modified. To store a database
                    // null, use Setclave_ciclo_escolarNull rather than this setter.
                    this[this.tableImprimeMapasDeHorarios.clave_ciclo_escolarColumn] = value;
                }
            }
            
            /// <summary>
            /// periodo is read and written as text under the same rules as clave_ciclo_escolar: a
            /// DBNull cell makes the getter throw, and IsperiodoNull is the test to use first.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string periodo {
                get {
                    try {
                        // Example: if a row's periodo cell is DBNull, IsperiodoNull returns true,
                        // and reading periodo throws StrongTypingException instead of returning
                        // null or an empty string.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.periodoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'periodo\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.periodoColumn] = value;
                }
            }
            
            /// <summary>
            /// rpe_profesor is the only decimal column in this row type; the other columns are
            /// strings.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal rpe_profesor {
                get {
                    try {
                        // Unboxing needs a boxed decimal exactly. A DBNull cell fails the unboxing
                        // with InvalidCastException, which the catch below rewraps, so the getter
                        // never returns a default of 0 for a missing value.
                        return ((decimal)(this[this.tableImprimeMapasDeHorarios.rpe_profesorColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'rpe_profesor\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    // A decimal cannot be null, so this setter can never clear the cell;
                    // Setrpe_profesorNull is the only accessor here that stores DBNull in this
                    // column.
                    this[this.tableImprimeMapasDeHorarios.rpe_profesorColumn] = value;
                }
            }
            
            /// <summary>
            /// horas_esta_propuesta is held as a string. Readers get text, and any arithmetic on it
            /// needs parsing first; a DBNull cell throws as for the other wrapped columns.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horas_esta_propuesta {
                get {
                    try {
                        // A string cast succeeds for a stored empty string, so an empty value and
                        // a missing value differ: only DBNull reaches the catch.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horas_esta_propuestaColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horas_esta_propuesta\' in table \'ImprimeMapasDeHorarios\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horas_esta_propuestaColumn] = value;
                }
            }
            
            /// <summary>
            /// desc_periodo follows the same read and write rules as periodo, with its own
            /// Isdesc_periodoNull and Setdesc_periodoNull pair.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string desc_periodo {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.desc_periodoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'desc_periodo\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.desc_periodoColumn] = value;
                }
            }
            
            /// <summary>
            /// nombre_profesor is one text column in this row; the getter does no concatenation or
            /// trimming and returns the cell exactly as stored.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string nombre_profesor {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.nombre_profesorColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'nombre_profesor\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.nombre_profesorColumn] = value;
                }
            }
            
            /// <summary>
            /// horas_definitivas is also a string, so comparing it with horas_esta_propuesta here
            /// compares text, not numbers.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horas_definitivas {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horas_definitivasColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horas_definitivas\' in table \'ImprimeMapasDeHorarios\' is DBNull" +
                                ".", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horas_definitivasColumn] = value;
                }
            }
            
            /// <summary>
            /// diferencia_horas is read as stored, as a string. It is not worked out from
            /// horas_definitivas or horas_esta_propuesta in this accessor, so changing either of
            /// those leaves this cell unchanged.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string diferencia_horas {
                get {
                    try {
                        // As with the other text columns, a DBNull difference cell throws here, so
                        // report code must check Isdiferencia_horasNull before showing the value.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.diferencia_horasColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'diferencia_horas\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.diferencia_horasColumn] = value;
                }
            }
            
            /// <summary>
            /// horario07 through horario21 are fifteen string columns, each with the same getter,
            /// setter and null pair. They differ only in the column object used, so a change made
            /// to one accessor must be repeated for all fifteen.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario07 {
                get {
                    try {
                        // Example: for a row whose horario07 cell is DBNull, Ishorario07Null
                        // returns true and this getter throws StrongTypingException naming
                        // horario07 and ImprimeMapasDeHorarios.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario07Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario07\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    // Assigning a string here replaces the whole cell; nothing is appended to a
                    // value already stored.
                    this[this.tableImprimeMapasDeHorarios.horario07Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario08 {
                get {
                    try {
                        // Read the same way as horario07; the exception text names horario08 so a
                        // failure points to the exact column.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario08Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario08\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario08Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario09 {
                get {
                    try {
                        // Each horario getter fails on its own: a DBNull in horario09 does not
                        // affect reading horario08 or horario10 of the same row.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario09Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario09\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario09Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario10 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario10Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario10\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario10Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario11 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario11Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario11\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario11Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario12 {
                get {
                    try {
                        // Reading all fifteen horario cells in a loop needs an Is…Null check per
                        // column, because any one DBNull cell throws and stops the loop.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario12Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario12\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario12Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario13 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario13Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario13\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario13Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario14 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario14Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario14\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario14Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario15 {
                get {
                    try {
                        // Same pattern, for the horario15 column.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario15Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario15\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario15Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario16 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario16Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario16\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario16Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario17 {
                get {
                    try {
                        // Same pattern, for the horario17 column.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario17Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario17\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario17Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario18 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario18Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario18\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario18Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario19 {
                get {
                    try {
                        // Same pattern, for the horario19 column.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario19Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario19\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario19Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario20 {
                get {
                    try {
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario20Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario20\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableImprimeMapasDeHorarios.horario20Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario21 {
                get {
                    try {
                        // horario21 is the last of the fifteen horario columns.
                        return ((string)(this[this.tableImprimeMapasDeHorarios.horario21Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario21\' in table \'ImprimeMapasDeHorarios\' is DBNull.", e);
                    }
                }
                set {
                    // The last setter of the horario group; like the others, it stores the string
                    // unchanged through the indexer.
                    this[this.tableImprimeMapasDeHorarios.horario21Column] = value;
                }
            }
            
            /// <summary>
            /// DataRow.IsNull compares the current value with DBNull and does no cast, so it is the
            /// guard to call before the matching getter. For a newly created row, it reflects the
            /// column's default value.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isclave_ciclo_escolarNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.clave_ciclo_escolarColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setclave_ciclo_escolarNull() {
                // Convert.DBNull is the same object as DBNull.Value. After this call,
                // Isclave_ciclo_escolarNull returns true and reading clave_ciclo_escolar throws.
                // If the column's AllowDBNull is false, the assignment is rejected with an
                // exception.
                this[this.tableImprimeMapasDeHorarios.clave_ciclo_escolarColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsperiodoNull() {
                // This check reads the same column object as the periodo property, so the test and
                // the read always refer to the same cell.
                return this.IsNull(this.tableImprimeMapasDeHorarios.periodoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetperiodoNull() {
                this[this.tableImprimeMapasDeHorarios.periodoColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isrpe_profesorNull() {
                // This is the test to run before reading the decimal rpe_profesor, because a
                // missing value cannot be shown as a decimal.
                return this.IsNull(this.tableImprimeMapasDeHorarios.rpe_profesorColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setrpe_profesorNull() {
                // This is the only way through these accessors to clear the decimal column, since
                // the typed setter accepts only a decimal value.
                this[this.tableImprimeMapasDeHorarios.rpe_profesorColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishoras_esta_propuestaNull() {
                // Returns true only for DBNull; a stored empty string gives false.
                return this.IsNull(this.tableImprimeMapasDeHorarios.horas_esta_propuestaColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethoras_esta_propuestaNull() {
                this[this.tableImprimeMapasDeHorarios.horas_esta_propuestaColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isdesc_periodoNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.desc_periodoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setdesc_periodoNull() {
                this[this.tableImprimeMapasDeHorarios.desc_periodoColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isnombre_profesorNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.nombre_profesorColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setnombre_profesorNull() {
                this[this.tableImprimeMapasDeHorarios.nombre_profesorColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishoras_definitivasNull() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horas_definitivasColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethoras_definitivasNull() {
                this[this.tableImprimeMapasDeHorarios.horas_definitivasColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isdiferencia_horasNull() {
                // Run this check before reading diferencia_horas, for the reason given on that
                // getter.
                return this.IsNull(this.tableImprimeMapasDeHorarios.diferencia_horasColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setdiferencia_horasNull() {
                // Clearing the difference cell changes neither of the hours columns; each cell is
                // cleared on its own.
                this[this.tableImprimeMapasDeHorarios.diferencia_horasColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario07Null() {
                // The Is…Null and Set…Null pairs for horario07 through horario21 follow this same
                // pattern, one pair per column.
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario07Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario07Null() {
                // Example: after Sethorario07Null, Ishorario07Null returns true and horario07
                // throws until a string is assigned again.
                this[this.tableImprimeMapasDeHorarios.horario07Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario08Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario08Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario08Null() {
                this[this.tableImprimeMapasDeHorarios.horario08Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario09Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario09Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario09Null() {
                this[this.tableImprimeMapasDeHorarios.horario09Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario10Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario10Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario10Null() {
                this[this.tableImprimeMapasDeHorarios.horario10Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario11Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario11Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario11Null() {
                this[this.tableImprimeMapasDeHorarios.horario11Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario12Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario12Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario12Null() {
                this[this.tableImprimeMapasDeHorarios.horario12Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario13Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario13Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario13Null() {
                this[this.tableImprimeMapasDeHorarios.horario13Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario14Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario14Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario14Null() {
                this[this.tableImprimeMapasDeHorarios.horario14Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario15Null() {
                // Same null test, for the horario15 column.
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario15Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario15Null() {
                this[this.tableImprimeMapasDeHorarios.horario15Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario16Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario16Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario16Null() {
                this[this.tableImprimeMapasDeHorarios.horario16Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario17Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario17Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario17Null() {
                this[this.tableImprimeMapasDeHorarios.horario17Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario18Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario18Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario18Null() {
                this[this.tableImprimeMapasDeHorarios.horario18Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario19Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario19Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario19Null() {
                this[this.tableImprimeMapasDeHorarios.horario19Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario20Null() {
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario20Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario20Null() {
                this[this.tableImprimeMapasDeHorarios.horario20Column] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Ishorario21Null() {
                // The last null test of the horario group.
                return this.IsNull(this.tableImprimeMapasDeHorarios.horario21Column);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Sethorario21Null() {
                // The last Set…Null writer of the horario group; after it, horario21 reads as
                // missing.
                this[this.tableImprimeMapasDeHorarios.horario21Column] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class BuscaPeriodosTableAdapterRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Holds the typed table that owns this row, set once in the constructor, so the
            /// accessors can reach clave_ciclo_escolarColumn and periodoColumn without repeating
            /// the cast.
            /// </summary>
            private BuscaPeriodosTableAdapterDataTable tableBuscaPeriodosTableAdapter;
            
            /// <summary>
            /// The constructor is internal and takes a DataRowBuilder, and only a DataTable
            /// supplies such a builder, so these rows are built by their table and never created on
            /// their own. base(rb) attaches the row to its table before this.Table is read below.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal BuscaPeriodosTableAdapterRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // If the row's table is not a BuscaPeriodosTableAdapterDataTable, this cast throws
                // InvalidCastException, so a row of this type can belong only to its own table
                // type.
                this.tableBuscaPeriodosTableAdapter = ((BuscaPeriodosTableAdapterDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string clave_ciclo_escolar {
                get {
                    try {
                        // Returns the stored string or throws: a DBNull cell is rethrown as
                        // StrongTypingException naming this table and column.
                        return ((string)(this[this.tableBuscaPeriodosTableAdapter.clave_ciclo_escolarColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // This message is built from two literals that join into one sentence; the
                        // caught exception is kept as the inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'clave_ciclo_escolar\' in table \'BuscaPeriodosTableAdapter" +
                                "\' is DBNull.", e);
                    }
                }
                set {
                    // The value goes through the indexer with the column object stored on this
                    // row's table, so it lands in this table's clave_ciclo_escolar column and not
                    // in the column of the same name in ImprimeMapasDeHorarios.
                    this[this.tableBuscaPeriodosTableAdapter.clave_ciclo_escolarColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string periodo {
                get {
                    try {
                        // Example: if periodo is DBNull, IsperiodoNull returns true and this
                        // getter throws rather than returning null.
                        return ((string)(this[this.tableBuscaPeriodosTableAdapter.periodoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'periodo\' in table \'BuscaPeriodosTableAdapter\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableBuscaPeriodosTableAdapter.periodoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isclave_ciclo_escolarNull() {
                // Check this before reading clave_ciclo_escolar; it does not cast, so it never
                // throws for DBNull.
                return this.IsNull(this.tableBuscaPeriodosTableAdapter.clave_ciclo_escolarColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setclave_ciclo_escolarNull() {
                // Stores DBNull.Value. An exception follows only if the column forbids nulls.
                this[this.tableBuscaPeriodosTableAdapter.clave_ciclo_escolarColumn] = global::System.Convert.DBNull;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsperiodoNull() {
                return this.IsNull(this.tableBuscaPeriodosTableAdapter.periodoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void SetperiodoNull() {
                // Clears the periodo cell of this row alone; other rows and tables are unaffected.
                this[this.tableBuscaPeriodosTableAdapter.periodoColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class ProfesoresRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Typed owning table, stored once by the constructor and used by all four column
            /// accessors.
            /// </summary>
            private ProfesoresDataTable tableProfesores;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal ProfesoresRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // The cast ties this row to a ProfesoresDataTable; a row whose table is of another
                // type fails here with InvalidCastException.
                this.tableProfesores = ((ProfesoresDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal rpe_profesor {
                get {
                    // This getter has no try/catch, so a DBNull cell fails with a plain
                    // InvalidCastException and not StrongTypingException, and this class pairs no
                    // null test with this column.
                    return ((decimal)(this[this.tableProfesores.rpe_profesorColumn]));
                }
                set {
                    this[this.tableProfesores.rpe_profesorColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string nombre {
                get {
                    // Same as rpe_profesor: no catch wrapper and no null pair, so a DBNull name
                    // here fails with InvalidCastException.
                    return ((string)(this[this.tableProfesores.nombreColumn]));
                }
                set {
                    this[this.tableProfesores.nombreColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string apellido_paterno {
                get {
                    // apellido_paterno is read without the wrapper too; only apellido_materno in
                    // this class has a null test and wrapper.
                    return ((string)(this[this.tableProfesores.apellido_paternoColumn]));
                }
                set {
                    this[this.tableProfesores.apellido_paternoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string apellido_materno {
                get {
                    try {
                        // Of the four columns in this class, only this one rewraps the cast
                        // failure. Example: a professor with a DBNull apellido_materno gives true
                        // from Isapellido_maternoNull, and this getter throws
                        // StrongTypingException.
                        return ((string)(this[this.tableProfesores.apellido_maternoColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'apellido_materno\' in table \'Profesores\' is DBNull.", e);
                    }
                }
                set {
                    // Storing an empty string keeps the cell non-null; use Setapellido_maternoNull
                    // to mark it as missing.
                    this[this.tableProfesores.apellido_maternoColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool Isapellido_maternoNull() {
                // Check this before reading apellido_materno, for example when joining the three
                // name parts into one display string.
                return this.IsNull(this.tableProfesores.apellido_maternoColumn);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void Setapellido_maternoNull() {
                // Stores DBNull.Value, so later reads of apellido_materno throw until a string is
                // assigned again.
                this[this.tableProfesores.apellido_maternoColumn] = global::System.Convert.DBNull;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class Profesores_TodosRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Typed owning table for this one-column row, stored by the constructor below.
            /// </summary>
            private Profesores_TodosDataTable tableProfesores_Todos;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal Profesores_TodosRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // Same cast as in the other row types; it fails if the row's table is not a
                // Profesores_TodosDataTable.
                this.tableProfesores_Todos = ((Profesores_TodosDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal rpe_profesor {
                get {
                    // This row exposes only rpe_profesor, read with a direct unboxing cast and no
                    // wrapper, so a DBNull cell throws InvalidCastException.
                    return ((decimal)(this[this.tableProfesores_Todos.rpe_profesorColumn]));
                }
                set {
                    // The decimal is boxed and stored through the indexer; this accessor offers no
                    // way to clear the cell.
                    this[this.tableProfesores_Todos.rpe_profesorColumn] = value;
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class Profesores_HoraClaseRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Typed owning table that gives the accessors the rpe_profesor and clave_percepcion
            /// column objects.
            /// </summary>
            private Profesores_HoraClaseDataTable tableProfesores_HoraClase;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal Profesores_HoraClaseRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // Stores the table once so each property read does not repeat the cast.
                this.tableProfesores_HoraClase = ((Profesores_HoraClaseDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal rpe_profesor {
                get {
                    // Read by direct unboxing with no wrapper; a DBNull cell throws
                    // InvalidCastException.
                    return ((decimal)(this[this.tableProfesores_HoraClase.rpe_profesorColumn]));
                }
                set {
                    this[this.tableProfesores_HoraClase.rpe_profesorColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal clave_percepcion {
                get {
                    // clave_percepcion is decimal as well, and has no null pair. The value comes
                    // back exactly as stored, with no rounding or scaling here.
                    return ((decimal)(this[this.tableProfesores_HoraClase.clave_percepcionColumn]));
                }
                set {
                    // Only a decimal can be assigned, so this setter cannot clear the cell.
                    this[this.tableProfesores_HoraClase.clave_percepcionColumn] = value;
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public class Profesores_TiempoCompletoRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Typed owning table; this row exposes the same two columns as
            /// Profesores_HoraClaseRow, read from its own table.
            /// </summary>
            private Profesores_TiempoCompletoDataTable tableProfesores_TiempoCompleto;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal Profesores_TiempoCompletoRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // The cast ties the row to Profesores_TiempoCompletoDataTable; a row of the
                // HoraClase table cannot be used through this type.
                this.tableProfesores_TiempoCompleto = ((Profesores_TiempoCompletoDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal rpe_profesor {
                get {
                    // Direct unboxing with no wrapper, as in the HoraClase row; a DBNull cell
                    // throws InvalidCastException.
                    return ((decimal)(this[this.tableProfesores_TiempoCompleto.rpe_profesorColumn]));
                }
                set {
                    this[this.tableProfesores_TiempoCompleto.rpe_profesorColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public decimal clave_percepcion {
                get {
                    // Returns the stored decimal unchanged. Two rows with the same rpe_profesor
                    // may hold different values here, because this accessor checks nothing across
                    // rows.
                    return ((decimal)(this[this.tableProfesores_TiempoCompleto.clave_percepcionColumn]));
                }
                set {
                    this[this.tableProfesores_TiempoCompleto.clave_percepcionColumn] = value;
                }
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")]
        public partial class HorarioDelProfesorRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Typed owning table used by the fotografia accessor and the horario accessors of this
            /// row.
            /// </summary>
            private HorarioDelProfesorDataTable tableHorarioDelProfesor;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal HorarioDelProfesorRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // Like the other constructors, this runs only when the table builds the row, and
                // fails if the table is of another type.
                this.tableHorarioDelProfesor = ((HorarioDelProfesorDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public byte[] fotografia {
                get {
                    try {
                        // The cast succeeds only when the cell holds a byte array. A row with
                        // DBNull in this column makes the getter throw StrongTypingException
                        // instead of returning null.
                        return ((byte[])(this[this.tableHorarioDelProfesor.fotografiaColumn]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'fotografia\' in table \'HorarioDelProfesor\' is DBNull.", e);
                    }
                }
                set {
                    // An empty array is stored as a value and is not DBNull, so IsNull on this
                    // column stays false for a zero-length photo.
                    this[this.tableHorarioDelProfesor.fotografiaColumn] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario07 {
                get {
                    try {
                        // This horario07 belongs to HorarioDelProfesor and reads that table's own
                        // column, separate from the horario07 in ImprimeMapasDeHorarios; the
                        // DBNull rule is the same.
                        return ((string)(this[this.tableHorarioDelProfesor.horario07Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario07\' in table \'HorarioDelProfesor\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableHorarioDelProfesor.horario07Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario08 {
                get {
                    try {
                        // Same wrapped string read, for this table's horario08 column.
                        return ((string)(this[this.tableHorarioDelProfesor.horario08Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario08\' in table \'HorarioDelProfesor\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableHorarioDelProfesor.horario08Column] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string horario09 {
                get {
                    try {
                        // Same wrapped string read, for this table's horario09 column; a DBNull
                        // cell throws StrongTypingException naming HorarioDelProfesor.
                        return ((string)(this[this.tableHorarioDelProfesor.horario09Column]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'horario09\' in table \'HorarioDelProfesor\' is DBNull.", e);
                    }
                }
                set {
                    // The last setter in this row type; it stores the string through this table's
                    // horario09 column object.
                    this[this.tableHorarioDelProfesor.horario09Column] = value;
                }
            }
        }
    }
}
