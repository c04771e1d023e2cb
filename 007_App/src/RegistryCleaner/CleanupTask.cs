/*
 * Works as a ScanTaskBase whose StartScan removes checked items from the caller's own list, since
 * the constructor stores that list itself rather than a copy. A delete error other than
 * StopScanException is logged and does not stop the loop.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace RegistryCleaner
{
    /// <summary>
    /// Deletes the checked items and reports each of them; unchecked items stay in the list. The
    /// task cannot be cancelled.
    /// </summary>
    internal class CleanupTask<T> : ScanTaskBase<T> where T : EventArgs, IDeletableItem
    {
        public CleanupTask(List<T> itemsToDelete)
        {
            this.items = itemsToDelete;
            this.isCancelable = false;
        }

        protected override void StartScan()
        {
            this.DeleteCheckedItems();
        }

        private void DeleteCheckedItems()
        {
            try
            {
                // Iterates a copy because removing from the list while enumerating it directly
                // would invalidate the enumerator.
                T[] snapshot = new T[this.items.Count];
                this.items.CopyTo(snapshot);
                foreach (T item in snapshot)
                {
                    if (item.IsChecked)
                    {
                        try
                        {
                            item.Delete();
                        }
                        catch (StopScanException)
                        {
                            throw;
                        }
                        catch (Exception ex)
                        {
                            ErrorLogger.Log(ex);
                        }
                        // Runs even when Delete threw and was logged, so a failed deletion still
                        // leaves the list and is reported.
                        this.items.Remove(item);
                        this.ReportItem(item);
                    }
                    // Called after every item, checked or not.
                    this.CheckForStop();
                }
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
            }
        }
    }
}
