/*
 * Wraps a single double graph value in a serializable object.
 */
using System;

namespace SpiderConfig
{
    [Serializable]
    public class SerialGraphData
    {
        internal double gvalue;

        public SerialGraphData( double data ) 
        {
         gvalue=data;
        }

    }
}
