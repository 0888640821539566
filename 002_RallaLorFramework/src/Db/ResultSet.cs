using System;
using System.Collections;
using System.ComponentModel;

namespace RallaLor.Framework.Db {

    /// <summary>
    /// Exposes an ArrayList to data binding with sorting as the only supported operation. IsSorted
    /// is false and SortProperty is null, so no sort state is kept.
    /// </summary>
    public class ResultSet : ArrayList, IBindingList {
        // Provides a ListChanged event.
        public event ListChangedEventHandler ListChanged;

        // Throws an exception because this type of list cannot add elements at runtime.
        public object AddNew() {
            throw new NotSupportedException();
        }

        // Adding new elements at runtime is not supported.
        public bool AllowNew {
            get {
                return false;
            }

        }

        // The AddIndex method is not supported.
        public void AddIndex(PropertyDescriptor property) {
            throw new NotSupportedException();
        }

        // Applies the requested sort.
        public void ApplySort(PropertyDescriptor property, ListSortDirection direction) {

            // This sorts the current contents once. ArrayList.Sort is not stable, so rows that
            // compare equal may change their relative order. Items added later are not placed in
            // sort order. Bound controls are told to read the list anew.
            Sort(new DataComparer(property, direction));
            if (ListChanged != null) ListChanged(this, new ListChangedEventArgs(ListChangedType.Reset, -1));
        }

        // The Find method is not supported.
		public int Find(PropertyDescriptor property, object key) {
            throw new NotSupportedException();
        }

        // Editing existing elements is not supported.
        public bool AllowEdit {
            get {
                return false;
            }
        }

        // IsSorted is always false.
        public bool IsSorted {
            get {
                return false;
            }
        }

        // Removing elements at run-time is not supported.
        public bool AllowRemove {
            get {
                return false;
            }
        }

        // The RemoveIndex method is not supported.
        public void RemoveIndex(PropertyDescriptor property) {
            throw new NotSupportedException();
        }

        // Removing the applied sort is not supported.
        public void RemoveSort() {
            throw new NotSupportedException();
        }

        // ListChanged is raised only when a sort is applied.
        public bool SupportsChangeNotification {
            get {
                return false;
            }
        }

        // Searching is not supported.
        public bool SupportsSearching {
            get {
                return false;
            }
        }

        // Sorting is supported.
        public bool SupportsSorting {
            get {
                return true;
            }
        }
        // The SortDirection is returned.
        public ListSortDirection SortDirection {
            get {
                return ListSortDirection.Ascending;
            }
        }

        // The SortProperty is returned.
        public PropertyDescriptor SortProperty {
            get {
                return null;
            }
        }

        // A class that compares two elements.
        private class DataComparer : IComparer {
            // The property that is used to compare.
            private PropertyDescriptor mProperty;

            // The direction of the sort.
            private ListSortDirection mDirection;

            // A constructor that sets a sort property and
            // sort direction.
            public DataComparer(PropertyDescriptor property, ListSortDirection direction) {
                mProperty = property;
                mDirection = direction;
            }

            // Comparer function.
            public int Compare(object x, object y) {
                // Get property values.
                object xValue = mProperty.GetValue(x);
                object yValue = mProperty.GetValue(y);

                Type type;
                // The final line flips the sign for descending, e.g. int 3 vs 5 gives -1 ascending
                // and 1 descending.
                int result = 0;

                //if one value is null
                if (xValue == null || yValue == null) {
                   
                    //if both of them are null
                    if(xValue == null && yValue == null) {
                        return 0;
                    }

                    // Nulls come first when ascending and last when descending. Both branches
                    // encode this same rule.
                    if (xValue == null) {
                        return -1 * (mDirection == ListSortDirection.Ascending ? 1 : -1);
                    }
                    if (yValue == null) {
                        if (mDirection != ListSortDirection.Ascending){
                            return -1;
                        }
                        return 1;
                    }
                }
                else { //both are not null
                    //nehmen den Type und vergleichen mit ObjValue; falls int,string,decimal,...


                    /* Use the underlying type of the property, if the type is Nullable<X>,
                     * so the real type of Nullable<DateTime> is DateTime
                     */
                    if (mProperty.PropertyType.IsGenericType
                        && mProperty.PropertyType.GetGenericTypeDefinition().Equals(typeof(Nullable<>))) {
                        type = Nullable.GetUnderlyingType(mProperty.PropertyType);
                    }
                    else {
                        type = mProperty.PropertyType;
                    }
                    


                    //fields of entities are never nullable, but it can occur, to get the value of null from the select statement
                    if (type.Equals(typeof(string))) {
                        // string, decimal, DateTime, bool, int and Guid are compared by type, any
                        // other comparable type (long, double, an enum) below. The casts assume
                        // the runtime value matches the property type. String CompareTo uses the
                        // current culture.
                        result = ((string)xValue).CompareTo((string)yValue);
                    }

                    if (type.Equals(typeof(decimal))) {
                        result = ((decimal)xValue).CompareTo((decimal)yValue);
                    }

                    if (type.Equals(typeof(DateTime))) {
                        result = ((DateTime)xValue).CompareTo((DateTime)yValue);
                    }

                    if (type.Equals(typeof(bool))) {
                        // false sorts before true when ascending.
                        result = ((bool)xValue).CompareTo((bool)yValue);
                    }

                    if (type.Equals(typeof(int))) {
                        result = ((int)xValue).CompareTo((int)yValue);
                    }

                    if (type.Equals(typeof(Guid))) {
                        result = ((Guid)xValue).CompareTo((Guid)yValue);
                    }

                    if (result == 0 && xValue is IComparable) {
                        result = ((IComparable)xValue).CompareTo(yValue);
                    }

                }
				
                // If the direction is set descending, invert the sort result.
                return result * (mDirection == ListSortDirection.Ascending ? 1 : -1);
            }
        }
    }
}
