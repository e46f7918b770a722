/*
 * Shows center points as a data-bound grid. The first row is the Reference, the last is the Noise
 * Floor, and each row between is a numbered reflector whose zone the user may change through a
 * combo column. Rows (A_GridData) and combo items (A_ZoneNames) share ZoneInfo objects, and
 * A_ZoneNames keeps one entry per zone 0 to Count-2 in ascending order, so entry k carries zone k.
 * Setup must run first: it binds the data, builds the three columns and loads a default set. Load,
 * InsertCenterPoint, RemoveCenterPoint and ResetZoneOrdering then rebuild or renumber rows and
 * zones. After these, MarkConflictingCells paints reflectors that share a zone red, which
 * HasZoneMapConflicts reports.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;

namespace SpiderConfig
{
    public class ZoneGrid:DataGridView,ICenterPointDisplay
    {
        /// <summary>
        /// One grid row, bound to the columns by property name. _Zone_inf is a ZoneInfo taken from
        /// A_ZoneNames, not a private copy, so a reflector's zone changes by reassigning the
        /// reference, never by editing the number inside it.
        /// </summary>
        public class TC_GridRecord
        {
            public string _Reflection_name;
            public double _CPN_Pos_m;
            public ZoneInfo _Zone_inf;

            public TC_GridRecord(string reflect_name, double cpn_pos_m, ZoneInfo zone_inf)
            {
                _Reflection_name = reflect_name;
                _CPN_Pos_m = cpn_pos_m;
                _Zone_inf = zone_inf;
            }

            public override string ToString()
            {
                return "Zone inf: " + _Zone_inf.ZoneIndex_str + " CPN: " + _CPN_Pos_m;
            }

            public string Reflection_name 
            { 
                get { return this._Reflection_name; } 
                set { this._Reflection_name = value; } 
            }
            public double CPN_Pos_m
            {
                get { return this._CPN_Pos_m; }
                set { this._CPN_Pos_m = value; }
            }
            /// <summary>
            /// Display text of the zone, "-" for zone 0; the columns bind Zone_inf, not this.
            /// </summary>
            public string Zone_nr 
            {
                get { return _Zone_inf.ToString(); } 
            }
            public ZoneInfo Zone_inf
            {
                get { return this._Zone_inf; }
                set { this._Zone_inf = value; }
            }
        }

        /// <summary>
        /// Zone number with its display text. The text is recomputed whenever ZoneIndex is set, so
        /// a value below 1 shows "-" (Reference and Noise Floor) and others show the number, e.g. 3
        /// gives "3".
        /// </summary>
        public class ZoneInfo
        {
            private int _ZoneIndex;
            private string _ZoneIndex_str;

            public ZoneInfo(int zone_index)
            {
                // Goes through the setter so the display text is filled in as well.
                ZoneIndex = zone_index;
            }

            public override string ToString()
            {
                return _ZoneIndex_str;
            }

            public int ZoneIndex 
            { 
                get { return _ZoneIndex; }
                set
                {
                    _ZoneIndex = value;
                    if (_ZoneIndex < 1)
                        _ZoneIndex_str = "-";
                    else
                        _ZoneIndex_str = _ZoneIndex.ToString();
                }
            }

            public string ZoneIndex_str 
            { 
                get {return _ZoneIndex_str;}
                // Changes only the text; a later ZoneIndex set overwrites it.
                set { _ZoneIndex_str = value; }
            }
        }
        
        /// <summary>
        /// Combo item for the zone column: ZoneInf is the value a pick stores in the cell, and
        /// ZoneInf_str is the text shown. The text is copied from ZoneInf when it is set, so it
        /// does not follow later changes to that ZoneInfo's own text.
        /// </summary>
        public class ZoneInfoWrap
        {
            private ZoneInfo _ZoneInf;

            public string _ZoneInf_str;
            
            public ZoneInfoWrap(int zone_index)
            {
                _ZoneInf = new ZoneInfo(zone_index);
                _ZoneInf_str = _ZoneInf.ZoneIndex_str;
            }

            public override string ToString()
            {
                return _ZoneInf_str;
            }
            public ZoneInfo ZoneInf
            {
                get { return this._ZoneInf; }
                set { 
                    this._ZoneInf = value;
                    _ZoneInf_str = value.ZoneIndex_str;
                }
            }
            public string ZoneInf_str
            {
                get { return this._ZoneInf_str; }
                set { this._ZoneInf_str = value; }
            }
        }
        
        /// <summary>
        /// Cell of the zone combo column. Mono's DataGridViewComboBoxCell ignores ValueMember: its
        /// combo opens without the cell's value selected, and the picked text is stored as a string,
        /// which the ZoneInfo property refuses. This cell selects and stores the ValueMember value.
        /// </summary>
        public class ZoneComboCell : DataGridViewComboBoxCell
        {
            /// <summary>
            /// GetValue gives the row's bound ZoneInfo. ZoneInfo keeps reference equality, and each
            /// row holds the same object as one combo item, so SelectedValue finds that item.
            /// </summary>
            public override void InitializeEditingControl(int rowIndex, object initialFormattedValue, DataGridViewCellStyle dataGridViewCellStyle)
            {
                base.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle);
                ((ComboBox)DataGridView.EditingControl).SelectedValue = GetValue(rowIndex);
            }

            /// <summary>
            /// Returns the picked item's ZoneInf, so the cell value stays a ZoneInfo whatever text
            /// is shown.
            /// </summary>
            public override object ParseFormattedValue(object formattedValue, DataGridViewCellStyle cellStyle, TypeConverter formattedValueTypeConverter, TypeConverter valueTypeConverter)
            {
                return ((ComboBox)DataGridView.EditingControl).SelectedValue;
            }
        }

        /// <summary>
        /// Grid rows in display order, bound through a BindingSource in Setup.
        /// </summary>
        public BindingList<TC_GridRecord> A_GridData = new BindingList<TC_GridRecord>();
        /// <summary>
        /// Combo items for the zone column; InsertCenterPoint and RemoveCenterPoint only add or
        /// drop the highest zone, which keeps entry k on zone k.
        /// </summary>
        public BindingList<ZoneInfoWrap> A_ZoneNames = new BindingList<ZoneInfoWrap>();

        /// <summary>
        /// Result of the last MarkConflictingCells run.
        /// </summary>
        private bool m_Conflicts = false;
        
        /// <summary>
        /// Allow user to change zone ordering, adding or deleting reflectors
        /// </summary>
        private bool m_ZoneReorderingEnabled=true;

        private IContainer components = null;

        public ZoneGrid()
        {
            InitializeComponent();
            // The interface's SelectionChanged is raised from RowEnter, after OnRowEnter, with the
            // grid's event args.
            RowEnter += delegate (object sender, DataGridViewCellEventArgs e) { OnRowEnter(e); if (SelectionChanged != null) SelectionChanged(sender, e); };
        }
        
        /// <summary>
        /// Registering with the container lets the container dispose the grid along with its other
        /// components.
        /// </summary>
        public ZoneGrid(IContainer container) : this()
        {
            container.Add(this);
        }
        
        private void ZoneGridConstructorHelper()
        {
        }

        public event EventHandler SelectionChanged;
        public bool HasDefaultOrdering
        {
            get {
                // Default ordering means row i has zone i for every row but the Noise Floor, which
                // shares zone 0 with the Reference.
                for (int i = 0; i < this.Count; i++)
                {
                    // Example: with four rows, the zones must read 0, 1, 2, 0. An empty grid
                    // counts as default ordering.
                    if(A_GridData[i].Zone_inf.ZoneIndex != (i == this.Count - 1 ? 0 : i))
                        return false;
                }
                return true;
            }

        }
        public bool HasZoneMapConflicts { 
            get
            {
                return m_Conflicts;
            }
        }
        /// <summary>
        /// True when a row lies less than 10 m after the one before it, which also catches rows out
        /// of order. The first row is compared with -1000, so it fails only below -990. Example:
        /// 100, 105, 330 fails because 105 - 100 = 5.
        /// </summary>
        public bool HasInvalidZoneSpacing 
        {
            get
            {
                double prev = -1000;
                for (int i = 0; i < this.Count; i++)
                {
                    double pos = GetCenterPoint(i);
                    if ((pos - prev) < 10)
                        return true;
                    prev = pos;
                }
                return false;
            }
        }
        

        /// <summary>
        /// Allow user to change zone ordering, adding or deleting reflectors
        /// </summary>
        public bool ZoneReorderingEnabled 
        {
            get
            {
                return this.m_ZoneReorderingEnabled;
            }
            set
            {
                // Only a real change rebuilds the column.
                if (value != this.m_ZoneReorderingEnabled)
                {
                    this.m_ZoneReorderingEnabled = value;
                    if (this.Columns.Count >= 3)
                    {
                        // Removing column 2 and adding the new one appends it at the end. With the
                        // three columns Setup builds, that puts it back at index 2, where
                        // MarkConflictingCells and the edit handlers read the zone cell.
                        this.Columns.Remove(this.Columns[2]);
                        this.Columns.Add(this.CreateZoneColumn(this.m_ZoneReorderingEnabled));
                    }
                    // Conflicts are marked again only when the editable combo column comes back.
                    if (this.m_ZoneReorderingEnabled)
                        MarkConflictingCells();
                }
            }
        }

        private DataGridViewColumn CreateReflectionColumn()
        {
            DataGridViewColumn clmReflection = new DataGridViewTextBoxColumn();
            clmReflection.DataPropertyName = "Reflection_name";
            clmReflection.HeaderText = "Reflection\u00A0#";
            clmReflection.Name = "clmReflection";
            clmReflection.ReadOnly = true;
            return clmReflection;
        }
        private DataGridViewColumn CreateLocationColumn()
        {
            DataGridViewColumn clmLocation = new DataGridViewTextBoxColumn();
            clmLocation.DataPropertyName = "CPN_Pos_m";
            clmLocation.HeaderText = "Location\u00A0[m]";
            clmLocation.Name = "clmLocation";
            clmLocation.ReadOnly = true;
            return clmLocation;
        }
        /// <summary>
        /// ValueMember ZoneInf is a ZoneInfo, the same type as the bound Zone_inf property, so a
        /// pick writes the shared ZoneInfo straight into the record. The text column shows
        /// ZoneInfo.ToString() instead.
        /// </summary>
        private DataGridViewColumn CreateZoneColumn(bool editable)
        {
            DataGridViewColumn clmZone;
            if (editable)
            {
                // Create a combobox column
                DataGridViewComboBoxColumn clmZoneCombo = new DataGridViewComboBoxColumn();
                clmZoneCombo.CellTemplate = new ZoneComboCell();
                BindingSource srcForDisplay = new BindingSource();
                srcForDisplay.DataSource = A_ZoneNames;
                clmZoneCombo.DataSource = srcForDisplay;
                clmZoneCombo.DisplayMember = "ZoneInf_str";
                clmZoneCombo.ValueMember = "ZoneInf";
                // With DisplayStyle Nothing the cell shows no drop-down button until it is edited.
                clmZoneCombo.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing;

                clmZone = clmZoneCombo;
            }
            else
            {
                // Create a normal textbox column
                clmZone = new DataGridViewTextBoxColumn();
            }
            clmZone.DataPropertyName = "Zone_inf";
            clmZone.HeaderText = "Zone\u00A0#";
            clmZone.Name = "clmZone";
            return clmZone;
        }

        /// <summary>
        /// Must run before Load and the row operations. It rebinds the data, turns off generated
        /// columns so only the three below appear, and loads a three-row default.
        /// </summary>
        public void Setup()
        {
            Rows.Clear();
            Columns.Clear();

            AutoGenerateColumns = false;

            BindingSource srcForDisplay = new BindingSource();
            srcForDisplay.DataSource = A_GridData;
            DataSource = srcForDisplay;

            this.Columns.AddRange(
                CreateReflectionColumn(),
                CreateLocationColumn(),
                CreateZoneColumn(this.ZoneReorderingEnabled)
            );
            Reset();
        }

        private void Reset()
        {
            // Gives a Reference at 100, one reflector at 200 and a Noise Floor at 330, with zones
            // 0, 1, 0.
            double[] startup_default_cpns_m = new double[3] { 100, 200, 330 };
            Load(startup_default_cpns_m);
        }

        /// <summary>
        /// Identity mapping: reflector i gets zone i.
        /// </summary>
        public void Load(double[] cpns_m)
        {
            int[] mapping = new int[cpns_m.Length];
            for (int i = 0; i < mapping.Length; i++ )
                mapping[i] = i;
            Load(cpns_m, mapping);
        }
        /// <summary>
        /// Rebuilds both lists from scratch. For n positions it creates zones 0 to n-2: the
        /// Reference takes the first position and the Noise Floor the last, both on zone 0, and
        /// reflectors 1 to n-2 take the rest. cpns_m must not be empty, and zone_mapping needs an
        /// entry for each reflector index.
        /// </summary>
        public void Load(double[] cpns_m, int[] zone_mapping)
        {
            A_ZoneNames.Clear();
            A_ZoneNames.Add(new ZoneInfoWrap(0));

            A_GridData.Clear();
            A_GridData.Add(new TC_GridRecord("Reference", cpns_m[0], A_ZoneNames[0].ZoneInf));


            for (int i = 1; i < (cpns_m.Length - 1); i++)
            {
                ZoneInfoWrap zone_inf = new ZoneInfoWrap(i);
                A_ZoneNames.Add(zone_inf);
                A_GridData.Add(new TC_GridRecord(i.ToString(), cpns_m[i], zone_inf.ZoneInf));
            }
            A_GridData.Add(new TC_GridRecord("Noise Floor", cpns_m[cpns_m.Length - 1], A_ZoneNames[0].ZoneInf));
            // Mapped zones outside 1 to n-2 are ignored and the reflector keeps zone i. Example: n
            // = 5 with mapping {0, 3, 1, 9, 0} gives the reflectors zones 3, 1, 3, which is then
            // marked as a conflict.
            for (int i = 1; i < (cpns_m.Length - 1); i++)
            {
                int zone_index = zone_mapping[i];
                if(zone_index > 0 && zone_index < (cpns_m.Length-1))
                    A_GridData[i].Zone_inf = A_ZoneNames[zone_index].ZoneInf;
            }
            

            ScrollBars = ScrollBars.None;
            ScrollBars = ScrollBars.Vertical;
            MarkConflictingCells();
        }

        public int Count
        {
            get
            {
                return A_GridData.Count;
            }
        }

        /// <summary>
        /// An out-of-range index yields 0 instead of throwing.
        /// </summary>
        public double GetCenterPoint(int i)
        {
            if (i < 0 || i >= Count)
                return 0;
            return A_GridData[i].CPN_Pos_m;
        }
        /// <summary>
        /// An out-of-range index yields the index itself.
        /// </summary>
        public int GetZone(int i)
        {
            if (i < 0 || i >= Count)
                return i;

            return A_GridData[i].Zone_inf.ZoneIndex;
        }

        /// <summary>
        /// zonenum must match a zone in A_ZoneNames, from 0 to Count-2. Conflict marks are left as
        /// they are until MarkConflictingCells next runs.
        /// </summary>
        public void SetZone(int i, int zonenum)
        {
            if (i < 0 || i >= Count)
                return;

            // The row takes the zone's own ZoneInfo from A_ZoneNames, so the combo items keep
            // their numbers.
            A_GridData[i].Zone_inf = FindZoneInfoWrap(A_ZoneNames, zonenum).ZoneInf;
        }

        /// <summary>
        /// True only for the last row. For an empty grid it is also true, since both sides are -1.
        /// </summary>
        public bool IsNoiseFloorSelected
        {
            get
            {
                return this.SelectedIndex == (Count - 1);
            }
        }
        /// <summary>
        /// Lowest selected row index, or -1 when no row is selected.
        /// </summary>
        public int SelectedIndex
        {
            get
            {
                for (int i = 0; i < Rows.Count; i++)
                {
                    if (Rows[i].Selected)
                        return i;
                }
                return -1;
            }
        }

        /// <summary>
        /// The new zone number is the old row count minus one, one above the current highest,
        /// because A_ZoneNames holds Count-1 entries. An index below zero or past the end appends
        /// the point as the new Noise Floor.
        /// </summary>
        public void InsertCenterPoint(int ins_index, double cpn_pos_m)
        {
            A_ZoneNames.Add(new ZoneInfoWrap(A_GridData.Count - 1));

            if (ins_index < 0)
                ins_index = A_GridData.Count;
            if (ins_index > A_GridData.Count)
                ins_index = A_GridData.Count;

            string refl_name;
            int prev_zone_index;
            // A new Reference or Noise Floor takes zone 0. A reflector takes zone ins_index, and
            // the loop below moves that zone's current holders up one.
            if (ins_index == A_GridData.Count)
            {
                refl_name = "Noise Floor";
                prev_zone_index = 0;
            }
            else if (ins_index == 0)
            {
                refl_name = "Reference";
                prev_zone_index = 0;
            }
            else
            {
                refl_name = Convert.ToString(ins_index);
                prev_zone_index = ins_index;
            }
            int sel = SelectedIndex;
            A_GridData.Insert(ins_index, new TC_GridRecord(refl_name, cpn_pos_m, A_ZoneNames[prev_zone_index].ZoneInf));
            if (sel >= ins_index)
            {
                // Keeps the same record selected after rows shift down; sel is read before the
                // insert, and a selection left on the old index is cleared.
                Rows[sel].Selected = false;
                Rows[sel + 1].Selected = true;
            }

            // Example: with zones 0, 1, 2, 0 and a point inserted at 2, zone 3 is added, the new
            // row takes zone 2, and the old reflector 2, now row 3, moves from 2 to 3, giving 0,
            // 1, 2, 3, 0. After an insert at 0, the old Reference becomes row 1 with zone 0 and
            // moves to 1.
            for (int i = 1; i < (A_GridData.Count - 1); i++)
            {
                A_GridData[i].Reflection_name = Convert.ToString(i);
                if (A_GridData[i].Zone_inf.ZoneIndex >= ins_index && i != ins_index)
                    A_GridData[i].Zone_inf = FindZoneInfoWrap(A_ZoneNames, A_GridData[i].Zone_inf.ZoneIndex + 1).ZoneInf;
            }
            //Set status of second noise floor record
            if (ins_index == (A_GridData.Count - 1))
                A_GridData[ins_index - 1].Zone_inf = A_ZoneNames[A_ZoneNames.Count - 1].ZoneInf;

            MarkConflictingCells();
        }

        /// <summary>
        /// Marks the row selected; index must be a valid row.
        /// </summary>
        public void SelectCenterPoint(int index)
        {
            Rows[index].Selected = true;
        }

        /// <summary>
        /// Does nothing for an out-of-range index, or when only three rows are left: the minimum of
        /// Reference, one reflector and Noise Floor.
        /// </summary>
        public void RemoveCenterPoint(int rem_index)
        {
            if (rem_index < 0 || rem_index >= Count) return;

            if (Count <= 3)
            {
                return;
            }

            // The zone of the row that stops being a reflector (the removed one, or the one
            // promoted to Reference or Noise Floor) is freed, so the zones above it move down one.
            int freed_zone = A_GridData[rem_index == 0 ? 1 : (rem_index == Count - 1 ? rem_index - 1 : rem_index)].Zone_inf.ZoneIndex;

            // Drops the highest zone. The shift below moves every zone above freed_zone down one,
            // so the highest number falls out of use.
            A_ZoneNames.RemoveAt(A_ZoneNames.Count - 1);

            //Change first and last record
            if (rem_index == 0)
            {
                A_GridData[rem_index + 1].Zone_inf = A_ZoneNames[0].ZoneInf;
                A_GridData[rem_index + 1].Reflection_name = "Reference";
            }
            else if (rem_index == (A_GridData.Count - 1))
            {
                A_GridData[rem_index - 1].Zone_inf = A_ZoneNames[0].ZoneInf;
                A_GridData[rem_index - 1].Reflection_name = "Noise Floor";
            }

            // sel is read before the row is removed. A selected row after it moves up one, and
            // when the last row is removed its selection passes to the new Noise Floor.
            int sel = SelectedIndex;
            A_GridData.RemoveAt(rem_index);

            if (sel > rem_index || (sel == rem_index && rem_index >= Count))
            {
                SelectCenterPoint(sel - 1);
            }
							
            // Example: with zones 0, 1, 2, 3, 0, removing row 2 frees zone 2 and drops zone 3 from
            // the list; the row with zone 3 then moves to 2, giving 0, 1, 2, 0.
            for (int i = 1; i < (A_GridData.Count - 1); i++)
            {
                A_GridData[i].Reflection_name = Convert.ToString(i);
                // FindZoneInfoWrap looks the zones up by number, not position.
                if (A_GridData[i].Zone_inf.ZoneIndex > freed_zone)
                    A_GridData[i].Zone_inf = FindZoneInfoWrap(A_ZoneNames, A_GridData[i].Zone_inf.ZoneIndex-1).ZoneInf;
            }
            MarkConflictingCells();
        }

        /// <summary>
        /// Restores default zones: reflector i gets A_ZoneNames[i], which is zone i, and each
        /// reflector row is marked selected.
        /// </summary>
        public void ResetZoneOrdering()
        {
            for (int i = 1; i < (A_GridData.Count - 1); i++)
            {
                A_GridData[i].Reflection_name = Convert.ToString(i);
                A_GridData[i].Zone_inf = A_ZoneNames[i].ZoneInf;
                Rows[i].Selected = true;
            }
            MarkConflictingCells();            
        }
        /// <summary>
        /// Counts how many reflectors use each zone. Every row of a zone used more than once is
        /// painted red and sets m_Conflicts. Reference and Noise Floor are skipped because they
        /// share zone 0 by design. counters has one slot per row, which is enough because zones run
        /// only to Count-2. Example: reflector zones 1, 2, 2 mark the two rows with zone 2.
        /// </summary>
        private void MarkConflictingCells()
        {
            // reset to normal color
            m_Conflicts = false;
            for (int i = 0; i < A_GridData.Count; i++)
            {
                Rows[i].Cells[2].Style.BackColor = this.DefaultCellStyle.BackColor;
            }

            List<int> counters = new List<int>();
            for (int i = 0; i < A_GridData.Count; i++) counters.Add(0);
            
            for (int i = 1; i < A_GridData.Count-1; i++)
            {
                counters[A_GridData[i]._Zone_inf.ZoneIndex]++;
            }
            for (int i = 1; i < A_GridData.Count - 1; i++)
            {
                if (counters[A_GridData[i].Zone_inf.ZoneIndex] > 1)
                {
                    Rows[i].Cells[2].Style.BackColor = Color.Red;
                    m_Conflicts = true;
                }
            }
        }
        
        void OnRowEnter(DataGridViewCellEventArgs e)
        {
            if (e.RowIndex <= 0 || e.RowIndex >= (this.RowCount - 1) || !m_ZoneReorderingEnabled)
                return;

            DataGridViewRow r = Rows[e.RowIndex];
            if (r != null && r.Cells != null && r.Cells.Count >= 3)
            {
                DataGridViewCell zoneCell = r.Cells[2];
            }
        }  
        protected override void OnCellBeginEdit(DataGridViewCellCancelEventArgs e)
        {
            // cancel edit of reference or noise floor 
            if (e.RowIndex == 0 || e.RowIndex == (this.RowCount - 1) || !m_ZoneReorderingEnabled)
            {
                e.Cancel = true;
                return;
            }

            // reset to normal color in case of zoneConflict
            if (Rows[e.RowIndex].Cells[2].Style.BackColor != this.DefaultCellStyle.BackColor)
            {
                Rows[e.RowIndex].Cells[2].Style.BackColor = this.DefaultCellStyle.BackColor;
            }

            // The value before the edit is kept in Tag so OnCellEndEdit can put it back.
            Rows[e.RowIndex].Cells[2].Tag = Rows[e.RowIndex].Cells[2].Value;

            base.OnCellBeginEdit(e);
        }

        protected override void OnValidating(System.ComponentModel.CancelEventArgs e)
        {
            base.OnValidating(e);
        }

        /// <summary>
        /// A reflector may not take zone 0, which belongs to the Reference and Noise Floor. In that
        /// case the value saved in Tag is restored and the method returns before conflicts are
        /// re-marked or the base runs. Otherwise conflicts are recomputed for the new zone. The
        /// cast works because ZoneComboCell stores a ZoneInfo.
        /// </summary>
        protected override void OnCellEndEdit(DataGridViewCellEventArgs e)
        {
            DataGridViewRow r = Rows[e.RowIndex];
            ZoneInfo info = (ZoneInfo)r.Cells[2].Value;
            if (e.RowIndex > 0 && e.RowIndex < (this.RowCount - 1) && info.ZoneIndex == 0)
            {
                Rows[e.RowIndex].Cells[2].Value = (ZoneInfo)Rows[e.RowIndex].Cells[2].Tag;
                MessageBox.Show("Selection error: the value \"-\" is reserved for Reference and Noisefloor", "Invalid Selection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            MarkConflictingCells();
            base.OnCellEndEdit(e);
        }
        
        /// <summary>
        /// Linear search by zone number; returns the first match, or null if none matches.
        /// </summary>
        public ZoneInfoWrap FindZoneInfoWrap(IList<ZoneInfoWrap> list, int index)
        {
            foreach (ZoneInfoWrap r in list)
            {
                if (r.ZoneInf.ZoneIndex == index) return r;
            }
            return null;
        }


        /// <summary>
        /// Disposes the designer container, if any, then the grid.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer-style setup that only turns on the vertical scroll bar.
        /// </summary>
        private void InitializeComponent()
        {
            ((System.ComponentModel.ISupportInitialize)(this)).BeginInit();
            this.SuspendLayout();
            // 
            // ZoneGrid
            // 
            this.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            ((System.ComponentModel.ISupportInitialize)(this)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
