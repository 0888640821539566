using System;
using System.Windows.Forms;
using RallaLor.Framework.Dao;
using System.Reflection;
using RallaLor.Framework.Exceptions;
using RallaLor.Framework.Controls;

namespace RallaLor.Framework.Gui {
    public partial class BaseForm : Form {

        //Konstruktor
        public BaseForm() {
            InitializeComponent();
        }


        /// <summary>
        /// Hook for subclasses. It runs from the Shown handler and never in the designer, so all
        /// controls exist when it runs.
        /// </summary>
        protected virtual void InitializeForm() {
        }

        /// <summary>
        /// The Extended hooks run after the generic recursive pass, so an override can replace what
        /// that pass set.
        /// </summary>
        protected virtual void FillFormExtended(BaseDao dao) { }
        protected virtual void FillObjectExtended(BaseDao dao) { }
        protected virtual void ClearFormExtended() { }
        protected virtual void SetEditableExtended() { }

        /// <summary>
        /// Fuellt die ganze Form aus dem dao-Objekt mit Werten aus dem Attributen,
        /// die dao.<Attr> entsprechen.
        /// </summary>
        /// <param name="dao"></param>
        protected void FillForm(BaseDao dao) {
            FillFormRecursive(this, dao);
            FillFormExtended(dao);
        }


        /// <summary>
        /// Durchsucht alle Controls des Containers nach daoAttributes,
        /// die dann via Reflection in der dao gesucht und entsprechend gesetzt werden.
        /// </summary>
        /// <param name="container"></param>
        protected void FillFormRecursive(Control container, BaseDao dao) {

            // The runtime type is used, so properties declared only on a derived DAO class are
            // found too.
            Type type = dao.GetType();

            //schleife die alle Controls in "container" durchlaeuft
            foreach (Control ctl in container.Controls) {
                #region find Controls in Child-Controls
                //wenn Unter-Controls vorhanden sind -> Suche nach Unter-Controls in diesen Unter-Controls...
                if (ctl.Controls.Count > 0) {
                    // Children are filled before the control itself. A container that is also
                    // bound is set after its children.
                    FillFormRecursive(ctl, dao);
                }
                #endregion

                // Only controls implementing IDaoAttribute with a non-empty DaoAttribute are
                // filled. Children of every control are still visited.
                if (ctl is IDaoAttribute //control muss DaoAttribut zulassen
                    && ((IDaoAttribute)ctl).DaoAttribute != null &&
                         ((IDaoAttribute)ctl).DaoAttribute.Length > 0) { //und ein DaoAttribute muss feuellt sein


                    PropertyInfo pInfo = null;
                    object attrValue = null;

                    // Any failure in this block, including a missing property, a throwing getter
                    // or a control rejecting the value, becomes the same "nicht gefunden"
                    // DevelopmentException.
                    try { //holt sich die PropertyInfo anhand des Strings
                        attrValue = null;
                        pInfo = type.GetProperty(((IDaoAttribute)ctl).DaoAttribute);

                        //liest Attribute in valueObject aus...
                        attrValue = pInfo.GetValue(dao, null);

                        //...und fuellt sie entsprechend in Control
                        SetValueToControl((IDaoAttribute)ctl, attrValue);
                    }
                    catch {
                        throw new DevelopmentException("Property " + ((IDaoAttribute)ctl).DaoAttribute + " in DataAccessObjekt " + dao.ToString() + " nicht gefunden!");
                    }
                }

            }
        }

        protected void FillObject(BaseDao dao) {
            FillObjectRecursive(this, dao);
            FillObjectExtended(dao);
        }

        /// <summary>
        /// Mirror of FillFormRecursive that writes control values back into the dao.
        /// </summary>
        protected void FillObjectRecursive(Control container, BaseDao dao) {

            Type type;
            PropertyInfo pInfo = null;

            type = dao.GetType();

            foreach (Control ctl in container.Controls) {
                #region find Controls in Child-Controls
                //wenn Unter-Controls vorhanden sind -> Suche nach Unter-Controls in diesen Unter-Controls...
                if (ctl.Controls.Count > 0) {
                    FillObjectRecursive(ctl, dao);
                }
                #endregion

                if (ctl is IDaoAttribute //control muss DaoAttribut zulassen
                    && ((IDaoAttribute)ctl).DaoAttribute != null &&
                         ((IDaoAttribute)ctl).DaoAttribute.Length > 0) { //und ein DaoAttribute muss feuellt sein

                    // Only changed controls are written, except for a new EntityDao, where every
                    // bound field is written. Every bound control must also implement IIsChanged.
                    // This cast is outside the try.
                    if (((IIsChanged)ctl).isChanged || dao is EntityDao && ((EntityDao)dao).isNew) { //bei neuen Elementen muessen alle Felder gesetzt werden

                        // The value is read before the try, so exceptions from the control are not
                        // wrapped.
                        object attrValue = GetValueFromControl((IDaoAttribute)ctl);

                        try {
                            pInfo = type.GetProperty(((IDaoAttribute)ctl).DaoAttribute);
                            pInfo.SetValue(dao, attrValue, null);
                            // The field counts as set, so that an update writes it.
                            PropertyInfo hasBeenSet = type.GetProperty(((IDaoAttribute)ctl).DaoAttribute + "HasBeenSet");
                            if (hasBeenSet != null) hasBeenSet.SetValue(dao, true, null);
                        }
                        catch (DevelopmentException) {
                            //setzen exception die vom Settern geworfen wird, 
                            // wieder weitergeben
                            throw;
                        }
                        catch (Exception ex) {
                            // A missing property or a value the property type cannot take is
                            // rethrown with the original as the inner exception.
                            throw new DevelopmentException("Fehler beim Setzen einer Property: "
                                + ((IDaoAttribute)ctl).DaoAttribute + " in ValueObjekt " +
                                dao.ToString(), ex);
                        }
                    }
                }
            }
        }


        /// <summary>
        /// Loescht alle Felder der Form
        /// </summary>
        protected void ClearForm() {
            // Each bound control is reset to its own DaoDefaultValue, not to an empty value.
            ClearFormRecursive(this);
            ClearFormExtended();
        }

        /// <summary>
        /// Find recursive all controls (even in groupboxes) and clear them
        /// </summary>
        /// <param name="container"></param>
        private void ClearFormRecursive(Control container) {

            foreach (Control ctl in container.Controls) {

                if (ctl is IDaoAttribute //control muss DaoAttribut zulassen
                    && ((IDaoAttribute)ctl).DaoAttribute != null &&
                         ((IDaoAttribute)ctl).DaoAttribute.Length > 0) { //und ein DaoAttribute muss feuellt sein

                    // Unlike the fill pass, the parent is set before its children. The default
                    // goes through SetValueToControl, so the null-date rule applies here too.
                    SetValueToControl((IDaoAttribute)ctl, ((IDaoAttribute)ctl).DaoDefaultValue);
                }

                if (ctl.Controls.Count > 0) {
                    ClearFormRecursive(ctl);
                }
            }
        }

        /// <summary>
        /// Aendert alle Felder der Form zw. editable und zw._not_editable
        /// </summary>
        /// <param name="mode"></param>
        protected void SetEditable(bool mode) {
            SetEditableRecursive(this, mode);
            SetEditableExtended();
        }

        private void SetEditableRecursive(Control pctl, bool mode) {
            foreach (Control ctl in pctl.Controls) {
                if (ctl is IDaoAttribute //control muss DaoAttribut zulassen
                    && ((IDaoAttribute)ctl).DaoAttribute != null &&
                         ((IDaoAttribute)ctl).DaoAttribute.Length > 0) { //und ein DaoAttribute muss feuellt sein

                    Type type;
                    PropertyInfo pInfo;
                    try { //holt sich die PropertyInfo anhand des Strings
                        type = ctl.GetType();

                        // Controls with a ReadOnly property stay enabled and are only toggled
                        // read-only. If the property is missing, pInfo is null, and the resulting
                        // exception falls through to Enabled.
                        pInfo = type.GetProperty("ReadOnly");
                        pInfo.SetValue(ctl, !mode, null);

                    }
                    catch {
                        ctl.Enabled = mode;
                    }
                }
                if (ctl.Controls.Count > 0) {
                    SetEditableRecursive(ctl, mode);
                }

            }
        }

        private static void SetValueToControl(IDaoAttribute ctl, object attrValue) {


            // A null date shows empty only when ShowCheckBox is set. Otherwise the control shows
            // the current time instead of the null.
            if (ctl is calderixDateTime && attrValue == null) {
                //falls Datum Leer ist und die CheckBox angezeigt wird-> leeres Datum anzeigen
                if (((calderixDateTime)ctl).ShowCheckBox) {
                    ctl.Value = null;
                }
                else {
                    //sonst-> aktuelles Datum anzeigen
                    ctl.Value = DateTime.Now;
                }
            }
            else {
                ctl.Value = attrValue;
            }
        }

        private object GetValueFromControl(IDaoAttribute ctl) {
            return ctl.Value;
        }


        private void BaseForm_Shown(object sender, EventArgs e) {
            //Wenn es NICHT im DesignMode ist, dann FormInitialisierung aufrufen
            if (!DesignMode) {
                InitializeForm();
            }
        }


    }
}
