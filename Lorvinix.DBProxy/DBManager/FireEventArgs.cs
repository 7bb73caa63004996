/*
 * Event data holding two integers, a count and a progress value, both set once at construction.
 */
using System;

namespace Lorvinix.DBProxy.DBManager
{
    public class FireEventArgs:EventArgs
    {
        public int count;
        public int progress;

        public FireEventArgs(int count,int progress)
        {
            this.count = count;
            this.progress = progress;
        }
    }
}
