/*
 * Wraps the form's favourites, help and main-menu items in properties whose setters keep each
 * item's Click event tied to its handler as the item is replaced. For mnuFavAdd, mnuFavOrg,
 * mnuHelpOnline, mnuAbout, mnuAboutDonate and mnuCheckUpdate, the setter detaches the handler from
 * the outgoing item, stores the new one and attaches the handler to it, so one subscription
 * follows whichever item is current. The separator, the first favourites entry, the Favorites
 * menu, the Help menu and the menu strip are stored with no handler. Every setter is synchronized,
 * so concurrent assignments on one form are serialized.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace FreeSCAN
{
    internal partial class frmSystemEditor : System.Windows.Forms.Form
    {
        /// <summary>
        /// Assigning this property is what wires the Add-to-favourites click; mnuFavAdd_Click
        /// refuses an unsaved file and appends the current path only if it is not listed yet.
        /// </summary>
        public virtual ToolStripMenuItem mnuFavAdd
        {
            get
            {
                return _mnuFavAdd;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Each call builds a new delegate, yet the removal below still drops the earlier
                // subscription, because delegates compare equal when they share target and method.
                EventHandler handler = new EventHandler(mnuFavAdd_Click);
                // The field is null on the first assignment, so there is nothing to detach yet.
                if (_mnuFavAdd != null)
                {
                    _mnuFavAdd.Click -= handler;
                }
                _mnuFavAdd = value;
                // Assigning null only detaches the old item and leaves no subscription behind.
                if (_mnuFavAdd != null)
                {
                    _mnuFavAdd.Click += handler;
                }
            }
        }

        /// <summary>
        /// Its handler opens a dialog in which checked favourites are removed from the stored list.
        /// </summary>
        public virtual ToolStripMenuItem mnuFavOrg
        {
            get
            {
                return _mnuFavOrg;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(mnuFavOrg_Click);
                if (_mnuFavOrg != null)
                {
                    _mnuFavOrg.Click -= handler;
                }
                _mnuFavOrg = value;
                if (_mnuFavOrg != null)
                {
                    _mnuFavOrg.Click += handler;
                }
            }
        }

        /// <summary>
        /// LoadFavorites shows this separator only while at least one favourite is stored.
        /// </summary>
        public virtual ToolStripSeparator mnuFavSep
        {
            get
            {
                return _mnuFavSep;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuFavSep = value;
            }
        }

        /// <summary>
        /// Stored without a Click handler of its own in this setter.
        /// </summary>
        public virtual ToolStripMenuItem _mnuFavArray_0
        {
            get
            {
                return __mnuFavArray_0;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                __mnuFavArray_0 = value;
            }
        }

        /// <summary>
        /// LoadFavorites appends new drop-down items to this menu whenever the stored favourites
        /// outnumber the entries of mnuFavArray.
        /// </summary>
        public virtual ToolStripMenuItem mnuFav
        {
            get
            {
                return _mnuFav;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuFav = value;
            }
        }

        public virtual ToolStripMenuItem mnuHelpOnline
        {
            get
            {
                return _mnuHelpOnline;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(mnuHelpOnline_Click);
                if (_mnuHelpOnline != null)
                {
                    _mnuHelpOnline.Click -= handler;
                }
                _mnuHelpOnline = value;
                if (_mnuHelpOnline != null)
                {
                    _mnuHelpOnline.Click += handler;
                }
            }
        }

        public virtual ToolStripMenuItem mnuAbout
        {
            get
            {
                return _mnuAbout;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(mnuAbout_Click);
                if (_mnuAbout != null)
                {
                    _mnuAbout.Click -= handler;
                }
                _mnuAbout = value;
                if (_mnuAbout != null)
                {
                    _mnuAbout.Click += handler;
                }
            }
        }

        public virtual ToolStripMenuItem mnuAboutDonate
        {
            get
            {
                return _mnuAboutDonate;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(mnuAboutDonate_Click);
                if (_mnuAboutDonate != null)
                {
                    _mnuAboutDonate.Click -= handler;
                }
                _mnuAboutDonate = value;
                if (_mnuAboutDonate != null)
                {
                    _mnuAboutDonate.Click += handler;
                }
            }
        }

        public virtual ToolStripMenuItem mnuCheckUpdate
        {
            get
            {
                return _mnuCheckUpdate;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(mnuCheckUpdate_Click);
                if (_mnuCheckUpdate != null)
                {
                    _mnuCheckUpdate.Click -= handler;
                }
                _mnuCheckUpdate = value;
                if (_mnuCheckUpdate != null)
                {
                    _mnuCheckUpdate.Click += handler;
                }
            }
        }

        public virtual ToolStripMenuItem mnHelp
        {
            get
            {
                return _mnHelp;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnHelp = value;
            }
        }

        public virtual MenuStrip MainMenu1
        {
            get
            {
                return _MainMenu1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _MainMenu1 = value;
            }
        }
    }
}
