/*
 * Holds the form's menu items and separators as virtual properties: import, export, print,
 * last-file, edit, sort, find, tools, scanner, highlight, quick-draw and tree. An item with a
 * Click handler gets a setter that unhooks the handler from the stored item, stores the new item
 * and hooks the handler up again. Parent items and separators only store the value. Every accessor
 * is marked DebuggerNonUserCode, and every setter is also Synchronized on the form instance. Only
 * System is imported here, so the WinForms and attribute types are written fully qualified.
 */
using System;

namespace FreeSCAN
{
    internal partial class frmSystemEditor : System.Windows.Forms.Form
    {
        /// <summary>
        /// Menu item whose Click is routed to mnuImportMEM_Click through this setter. A derived
        /// class overriding the property must repeat the unhook and rehook, or the item loses its
        /// handler.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuImportMEM
        {
            // DebuggerNonUserCode marks the getter as non-user code. With Just My Code enabled,
            // stepping into a read of this property goes straight past it.
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuImportMEM;
            }
            // The setter carries both attributes. It is hidden from the debugger like the getter,
            // and it runs holding the form instance's monitor.
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // The delegate is built once and used for both the removal and the addition, so
                // the two operations name the same method and target.
                EventHandler handler = mnuImportMEM_Click;
                // Skipped on the first assignment, when no item has been stored yet.
                if (_mnuImportMEM != null)
                {
                    _mnuImportMEM.Click -= handler;
                }

                // At this point the old item no longer has the handler. If the new value is that
                // same item, the next block adds the handler back, leaving exactly one
                // subscription.
                _mnuImportMEM = value;
                // A null value leaves the property empty, with the handler attached nowhere.
                if (_mnuImportMEM != null)
                {
                    _mnuImportMEM.Click += handler;
                }
            }
        }

        /// <summary>
        /// Same Click wiring, here for the UASD import item and mnuImportUASD_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuImportUASD
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuImportUASD;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuImportUASD_Click;
                if (_mnuImportUASD != null)
                {
                    _mnuImportUASD.Click -= handler;
                }

                _mnuImportUASD = value;
                if (_mnuImportUASD != null)
                {
                    _mnuImportUASD.Click += handler;
                }
            }
        }

        /// <summary>
        /// The two RadRef import items each keep their own handler, mnuImportRadRefConv_Click and
        /// mnuImportRadRefTrunk_Click, so replacing one item leaves the other wired.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuImportRadRefConv
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuImportRadRefConv;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuImportRadRefConv_Click;
                if (_mnuImportRadRefConv != null)
                {
                    _mnuImportRadRefConv.Click -= handler;
                }

                _mnuImportRadRefConv = value;
                if (_mnuImportRadRefConv != null)
                {
                    _mnuImportRadRefConv.Click += handler;
                }
            }
        }

        /// <summary>
        /// Trunk RadRef item. The same store-between-checks order means assigning null here unhooks
        /// only this item.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuImportRadRefTrunk
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuImportRadRefTrunk;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuImportRadRefTrunk_Click;
                if (_mnuImportRadRefTrunk != null)
                {
                    _mnuImportRadRefTrunk.Click -= handler;
                }

                _mnuImportRadRefTrunk = value;
                if (_mnuImportRadRefTrunk != null)
                {
                    _mnuImportRadRefTrunk.Click += handler;
                }
            }
        }

        /// <summary>
        /// No Click handler is attached here. Replacing this item therefore moves no subscription
        /// of any other item, since each wired item is handled by its own property.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuImport
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuImport;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuImport = value;
            }
        }

        /// <summary>
        /// Export items for a single system and for all systems, each hooked to its own Click
        /// handler.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuExportSngSys
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuExportSngSys;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // If this were removed and the item reassigned, the old item would keep firing
                // mnuExportSngSys_Click while the property pointed elsewhere.
                EventHandler handler = mnuExportSngSys_Click;
                if (_mnuExportSngSys != null)
                {
                    _mnuExportSngSys.Click -= handler;
                }

                _mnuExportSngSys = value;
                if (_mnuExportSngSys != null)
                {
                    _mnuExportSngSys.Click += handler;
                }
            }
        }

        /// <summary>
        /// Same pattern for mnuExportAllSys_Click. The two export items do not share a delegate.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuExportAllSys
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuExportAllSys;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuExportAllSys_Click;
                if (_mnuExportAllSys != null)
                {
                    _mnuExportAllSys.Click -= handler;
                }

                _mnuExportAllSys = value;
                if (_mnuExportAllSys != null)
                {
                    _mnuExportAllSys.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store with no Click wiring.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuExport
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuExport;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuExport = value;
            }
        }

        /// <summary>
        /// Routes Click to mnuShowStat_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuShowStat
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuShowStat;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuShowStat_Click;
                if (_mnuShowStat != null)
                {
                    _mnuShowStat.Click -= handler;
                }

                _mnuShowStat = value;
                if (_mnuShowStat != null)
                {
                    _mnuShowStat.Click += handler;
                }
            }
        }

        /// <summary>
        /// Separator with no handler, so its setter only stores.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripSeparator Sep11
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Sep11;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Sep11 = value;
            }
        }

        /// <summary>
        /// Print item wired to mnuFilePrint_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuFilePrint
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuFilePrint;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuFilePrint_Click;
                if (_mnuFilePrint != null)
                {
                    _mnuFilePrint.Click -= handler;
                }

                _mnuFilePrint = value;
                if (_mnuFilePrint != null)
                {
                    _mnuFilePrint.Click += handler;
                }
            }
        }

        /// <summary>
        /// Separator stored without wiring.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripSeparator Sep12
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Sep12;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Sep12 = value;
            }
        }

        /// <summary>
        /// The individual entries _mnuLastFile_0 to _mnuLastFile_3 get no subscription from these
        /// setters. The mnuLastFile_Click wiring is attached on the mnuLastFile array property
        /// instead.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem _mnuLastFile_0
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return __mnuLastFile_0;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                __mnuLastFile_0 = value;
            }
        }

        /// <summary>
        /// Second entry, plain store like _mnuLastFile_0.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem _mnuLastFile_1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return __mnuLastFile_1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                __mnuLastFile_1 = value;
            }
        }

        /// <summary>
        /// Third entry, plain store.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem _mnuLastFile_2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return __mnuLastFile_2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                __mnuLastFile_2 = value;
            }
        }

        /// <summary>
        /// Fourth and last of the individually named entries here, plain store.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem _mnuLastFile_3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return __mnuLastFile_3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                __mnuLastFile_3 = value;
            }
        }

        /// <summary>
        /// Separator stored without wiring.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripSeparator mnuSep2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuSep2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuSep2 = value;
            }
        }

        /// <summary>
        /// Click on this item goes to mnuExitSaveChanges_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuExitSaveChanges
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuExitSaveChanges;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // Example: if the designer stores item X, the handler goes onto X. A later
                // assignment of item Y first removes it from X at the next step, so clicking X
                // afterwards does nothing through this property.
                EventHandler handler = mnuExitSaveChanges_Click;
                if (_mnuExitSaveChanges != null)
                {
                    _mnuExitSaveChanges.Click -= handler;
                }

                _mnuExitSaveChanges = value;
                if (_mnuExitSaveChanges != null)
                {
                    _mnuExitSaveChanges.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store, with no Click subscription attached by this setter.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuFile
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuFile;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuFile = value;
            }
        }

        /// <summary>
        /// Delete-system item wired to mnuDeleteSystem_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuDeleteSystem
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuDeleteSystem;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuDeleteSystem_Click;
                if (_mnuDeleteSystem != null)
                {
                    _mnuDeleteSystem.Click -= handler;
                }

                _mnuDeleteSystem = value;
                if (_mnuDeleteSystem != null)
                {
                    _mnuDeleteSystem.Click += handler;
                }
            }
        }

        /// <summary>
        /// Holds a single separator. Sep7, a different property of this class, has the array type.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripSeparator _Sep7_0
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return __Sep7_0;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                __Sep7_0 = value;
            }
        }

        /// <summary>
        /// The cut, copy and paste items each hook a distinct handler, so replacing one leaves the
        /// other two untouched.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuCutChannel
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuCutChannel;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuCutChannel_Click;
                if (_mnuCutChannel != null)
                {
                    _mnuCutChannel.Click -= handler;
                }

                _mnuCutChannel = value;
                if (_mnuCutChannel != null)
                {
                    _mnuCutChannel.Click += handler;
                }
            }
        }

        /// <summary>
        /// Copy item, wired to mnuCopyChannel_Click with the same detach-first order.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuCopyChannel
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuCopyChannel;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuCopyChannel_Click;
                if (_mnuCopyChannel != null)
                {
                    _mnuCopyChannel.Click -= handler;
                }

                _mnuCopyChannel = value;
                if (_mnuCopyChannel != null)
                {
                    _mnuCopyChannel.Click += handler;
                }
            }
        }

        /// <summary>
        /// Paste item, wired to mnuPasteChannel_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuPasteChannel
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuPasteChannel;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuPasteChannel_Click;
                if (_mnuPasteChannel != null)
                {
                    _mnuPasteChannel.Click -= handler;
                }

                _mnuPasteChannel = value;
                if (_mnuPasteChannel != null)
                {
                    _mnuPasteChannel.Click += handler;
                }
            }
        }

        /// <summary>
        /// sep3 and mnuSep3 are two different properties despite their similar names. Both only
        /// store.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripSeparator sep3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _sep3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _sep3 = value;
            }
        }

        /// <summary>
        /// Routes Click to mnuEditJustChan_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuEditJustChan
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuEditJustChan;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuEditJustChan_Click;
                if (_mnuEditJustChan != null)
                {
                    _mnuEditJustChan.Click -= handler;
                }

                _mnuEditJustChan = value;
                if (_mnuEditJustChan != null)
                {
                    _mnuEditJustChan.Click += handler;
                }
            }
        }

        /// <summary>
        /// The ascending and descending name-sort items are wired separately. mnuSortByName below
        /// holds no handler.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuSortByNameAscending
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuSortByNameAscending;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuSortByNameAscending_Click;
                if (_mnuSortByNameAscending != null)
                {
                    _mnuSortByNameAscending.Click -= handler;
                }

                _mnuSortByNameAscending = value;
                if (_mnuSortByNameAscending != null)
                {
                    _mnuSortByNameAscending.Click += handler;
                }
            }
        }

        /// <summary>
        /// Descending counterpart, with its own mnuSortByNameDescending_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuSortByNameDescending
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuSortByNameDescending;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuSortByNameDescending_Click;
                if (_mnuSortByNameDescending != null)
                {
                    _mnuSortByNameDescending.Click -= handler;
                }

                _mnuSortByNameDescending = value;
                if (_mnuSortByNameDescending != null)
                {
                    _mnuSortByNameDescending.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store with no Click wiring.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuSortByName
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuSortByName;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuSortByName = value;
            }
        }

        /// <summary>
        /// The frequency-sort items follow the same paired pattern as the name-sort items, each
        /// with its own handler.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuSortByFreqAscending
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuSortByFreqAscending;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuSortByFreqAscending_Click;
                if (_mnuSortByFreqAscending != null)
                {
                    _mnuSortByFreqAscending.Click -= handler;
                }

                _mnuSortByFreqAscending = value;
                if (_mnuSortByFreqAscending != null)
                {
                    _mnuSortByFreqAscending.Click += handler;
                }
            }
        }

        /// <summary>
        /// Descending frequency sort, wired to mnuSortByFreqDescending_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuSortByFreqDescending
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuSortByFreqDescending;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuSortByFreqDescending_Click;
                if (_mnuSortByFreqDescending != null)
                {
                    _mnuSortByFreqDescending.Click -= handler;
                }

                _mnuSortByFreqDescending = value;
                if (_mnuSortByFreqDescending != null)
                {
                    _mnuSortByFreqDescending.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store, like mnuSortByName.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuSortByFreq
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuSortByFreq;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuSortByFreq = value;
            }
        }

        /// <summary>
        /// Plain store.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuSort
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuSort;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuSort = value;
            }
        }

        /// <summary>
        /// Separator stored without wiring.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripSeparator mnuSep3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuSep3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuSep3 = value;
            }
        }

        /// <summary>
        /// Find item wired to mnuFind_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuFind
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuFind;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // Because removal runs before the store, reassigning the same find item cannot
                // stack a second mnuFind_Click, which would otherwise run twice per click.
                EventHandler handler = mnuFind_Click;
                if (_mnuFind != null)
                {
                    _mnuFind.Click -= handler;
                }

                _mnuFind = value;
                if (_mnuFind != null)
                {
                    _mnuFind.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuProgramming
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuProgramming;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuProgramming = value;
            }
        }

        /// <summary>
        /// mnuEditSysQK and mnuEditFreqFill below each route Click to a handler of matching name.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuEditSysQK
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuEditSysQK;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuEditSysQK_Click;
                if (_mnuEditSysQK != null)
                {
                    _mnuEditSysQK.Click -= handler;
                }

                _mnuEditSysQK = value;
                if (_mnuEditSysQK != null)
                {
                    _mnuEditSysQK.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuEditFreqFill_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuEditFreqFill
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuEditFreqFill;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuEditFreqFill_Click;
                if (_mnuEditFreqFill != null)
                {
                    _mnuEditFreqFill.Click -= handler;
                }

                _mnuEditFreqFill = value;
                if (_mnuEditFreqFill != null)
                {
                    _mnuEditFreqFill.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuToolsAutoOpt_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuToolsAutoOpt
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuToolsAutoOpt;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuToolsAutoOpt_Click;
                if (_mnuToolsAutoOpt != null)
                {
                    _mnuToolsAutoOpt.Click -= handler;
                }

                _mnuToolsAutoOpt = value;
                if (_mnuToolsAutoOpt != null)
                {
                    _mnuToolsAutoOpt.Click += handler;
                }
            }
        }

        /// <summary>
        /// The three duplicate-finding items (system, global and global TGID) each keep an
        /// independent subscription. mnuDupFind below only stores.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuFindDupSystem
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuFindDupSystem;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuFindDupSystem_Click;
                if (_mnuFindDupSystem != null)
                {
                    _mnuFindDupSystem.Click -= handler;
                }

                _mnuFindDupSystem = value;
                if (_mnuFindDupSystem != null)
                {
                    _mnuFindDupSystem.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuFindDupGlobal_Click, separate from the system-level item above.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuFindDupGlobal
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuFindDupGlobal;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuFindDupGlobal_Click;
                if (_mnuFindDupGlobal != null)
                {
                    _mnuFindDupGlobal.Click -= handler;
                }

                _mnuFindDupGlobal = value;
                if (_mnuFindDupGlobal != null)
                {
                    _mnuFindDupGlobal.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuFindDupGlobalTGID_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuFindDupGlobalTGID
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuFindDupGlobalTGID;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuFindDupGlobalTGID_Click;
                if (_mnuFindDupGlobalTGID != null)
                {
                    _mnuFindDupGlobalTGID.Click -= handler;
                }

                _mnuFindDupGlobalTGID = value;
                if (_mnuFindDupGlobalTGID != null)
                {
                    _mnuFindDupGlobalTGID.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store with no Click wiring.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuDupFind
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuDupFind;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuDupFind = value;
            }
        }

        /// <summary>
        /// Routes Click to mnuToolsChanLockout_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuToolsChanLockout
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuToolsChanLockout;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuToolsChanLockout_Click;
                if (_mnuToolsChanLockout != null)
                {
                    _mnuToolsChanLockout.Click -= handler;
                }

                _mnuToolsChanLockout = value;
                if (_mnuToolsChanLockout != null)
                {
                    _mnuToolsChanLockout.Click += handler;
                }
            }
        }

        /// <summary>
        /// Although it has a menu-item-style name, this property is typed ToolStripSeparator, and
        /// its setter only stores.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripSeparator mnuToolsScanner
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuToolsScanner;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuToolsScanner = value;
            }
        }

        /// <summary>
        /// The lockout-all and unlock-all items each have their own handler, so either can be
        /// replaced alone.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuLockoutAll
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuLockoutAll;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuLockoutAll_Click;
                if (_mnuLockoutAll != null)
                {
                    _mnuLockoutAll.Click -= handler;
                }

                _mnuLockoutAll = value;
                if (_mnuLockoutAll != null)
                {
                    _mnuLockoutAll.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuUnlockAll_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuUnlockAll
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuUnlockAll;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuUnlockAll_Click;
                if (_mnuUnlockAll != null)
                {
                    _mnuUnlockAll.Click -= handler;
                }

                _mnuUnlockAll = value;
                if (_mnuUnlockAll != null)
                {
                    _mnuUnlockAll.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuTools
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuTools;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuTools = value;
            }
        }

        /// <summary>
        /// The UL, DL, Control and Setup items each hook Click to a handler of matching name. The
        /// order in which these properties are declared has no run-time effect.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuToolsUL
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuToolsUL;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuToolsUL_Click;
                if (_mnuToolsUL != null)
                {
                    _mnuToolsUL.Click -= handler;
                }

                _mnuToolsUL = value;
                if (_mnuToolsUL != null)
                {
                    _mnuToolsUL.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuToolsDL_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuToolsDL
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuToolsDL;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuToolsDL_Click;
                if (_mnuToolsDL != null)
                {
                    _mnuToolsDL.Click -= handler;
                }

                _mnuToolsDL = value;
                if (_mnuToolsDL != null)
                {
                    _mnuToolsDL.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuToolsControl_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuToolsControl
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuToolsControl;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuToolsControl_Click;
                if (_mnuToolsControl != null)
                {
                    _mnuToolsControl.Click -= handler;
                }

                _mnuToolsControl = value;
                if (_mnuToolsControl != null)
                {
                    _mnuToolsControl.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuToolsSetup_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuToolsSetup
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuToolsSetup;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuToolsSetup_Click;
                if (_mnuToolsSetup != null)
                {
                    _mnuToolsSetup.Click -= handler;
                }

                _mnuToolsSetup = value;
                if (_mnuToolsSetup != null)
                {
                    _mnuToolsSetup.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store with no Click wiring.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuScanner
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuScanner;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuScanner = value;
            }
        }

        /// <summary>
        /// The site and group highlight items each route Click to their own handler. mnuHighlight
        /// below only stores.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuHighlightSite
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuHighlightSite;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuHighlightSite_Click;
                if (_mnuHighlightSite != null)
                {
                    _mnuHighlightSite.Click -= handler;
                }

                _mnuHighlightSite = value;
                if (_mnuHighlightSite != null)
                {
                    _mnuHighlightSite.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuGroupHighlight_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuGroupHighlight
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuGroupHighlight;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuGroupHighlight_Click;
                if (_mnuGroupHighlight != null)
                {
                    _mnuGroupHighlight.Click -= handler;
                }

                _mnuGroupHighlight = value;
                if (_mnuGroupHighlight != null)
                {
                    _mnuGroupHighlight.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuHighlight
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuHighlight;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuHighlight = value;
            }
        }

        /// <summary>
        /// The quick-draw Off, On and AUto items are three independent Click subscriptions. These
        /// setters set no Checked state on any of them.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuQuickDrawOff
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuQuickDrawOff;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuQuickDrawOff_Click;
                if (_mnuQuickDrawOff != null)
                {
                    _mnuQuickDrawOff.Click -= handler;
                }

                _mnuQuickDrawOff = value;
                if (_mnuQuickDrawOff != null)
                {
                    _mnuQuickDrawOff.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuQuickDrawOn_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuQuickDrawOn
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuQuickDrawOn;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuQuickDrawOn_Click;
                if (_mnuQuickDrawOn != null)
                {
                    _mnuQuickDrawOn.Click -= handler;
                }

                _mnuQuickDrawOn = value;
                if (_mnuQuickDrawOn != null)
                {
                    _mnuQuickDrawOn.Click += handler;
                }
            }
        }

        /// <summary>
        /// The handler name keeps the same AUto casing as the property: mnuQuickDrawAUto_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuQuickDrawAUto
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuQuickDrawAUto;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuQuickDrawAUto_Click;
                if (_mnuQuickDrawAUto != null)
                {
                    _mnuQuickDrawAUto.Click -= handler;
                }

                _mnuQuickDrawAUto = value;
                if (_mnuQuickDrawAUto != null)
                {
                    _mnuQuickDrawAUto.Click += handler;
                }
            }
        }

        /// <summary>
        /// Plain store with no Click wiring.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuUseQuickDraw
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuUseQuickDraw;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuUseQuickDraw = value;
            }
        }

        /// <summary>
        /// mnuShowSysType and mnuShowQK each wire Click to a handler of matching name.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuShowSysType
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuShowSysType;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuShowSysType_Click;
                if (_mnuShowSysType != null)
                {
                    _mnuShowSysType.Click -= handler;
                }

                _mnuShowSysType = value;
                if (_mnuShowSysType != null)
                {
                    _mnuShowSysType.Click += handler;
                }
            }
        }

        /// <summary>
        /// Wired to mnuShowQK_Click.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuShowQK
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuShowQK;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = mnuShowQK_Click;
                if (_mnuShowQK != null)
                {
                    _mnuShowQK.Click -= handler;
                }

                _mnuShowQK = value;
                if (_mnuShowQK != null)
                {
                    _mnuShowQK.Click += handler;
                }
            }
        }

        /// <summary>
        /// Neither this setter nor the mnuTree setter below attaches a handler. Both only store.
        /// </summary>
        public virtual System.Windows.Forms.ToolStripMenuItem mnuTreeSort
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuTreeSort;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuTreeSort = value;
            }
        }

        public virtual System.Windows.Forms.ToolStripMenuItem mnuTree
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _mnuTree;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _mnuTree = value;
            }
        }
    }
}
