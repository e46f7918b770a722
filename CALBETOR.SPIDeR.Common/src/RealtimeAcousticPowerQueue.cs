/*
 * Keeps five rolling histories of equal, fixed length for graphing: acoustic power and one marker
 * series each for Alarm1, Alarm2, Event1 and Event2. Clear refills every series to MaxSize with
 * zero power and unused markers. Each Enqueue then appends one value per series from a Spec2Data
 * record and trims the oldest, so the length stays at MaxSize. GenerateEmptyDratalinYValues makes
 * a [type, sample] array of the matching shape, and UpdateDratalinYValues copies the histories
 * into it from oldest to newest.
 */
using System;
using System.Collections.Generic;

namespace CALBETOR.SPIDeR.Common
{
    public class RealtimeAcousticPowerQueue
    {
        /// <summary>
        /// Value for a sample with no marker, and also the spacing between the levels of the marker
        /// types.
        /// </summary>
        private const double c_UnusedMarkerOffset = -600;
        /// <summary>
        /// Same value as Spec2Data.MaxAcousticPower; a seen marker's value counts down from it.
        /// </summary>
        private const double c_MaxOffset = 15240;

        /// <summary>
        /// Each value is the index of its series in m_GraphQueues and its row in the y-value
        /// arrays, and MaxTypes is the series count (5).
        /// </summary>
        private enum QueueTypes
        {
            AcousticPower = 0,
            Alarm1 = 1,
            Alarm2 = 2,
            Event1 = 3,
            Event2 = 4,
            MaxTypes,
        }

        /// <summary>
        /// The upper bound of the number elements stored in every queue.
        /// This value is read-only once it is assigned in the constructor.
        /// </summary>
        public int MaxSize { get; private set; }
        /// <summary>
        /// Indexed by QueueTypes; index 0 holds acoustic power.
        /// </summary>
        private List<Queue<double>> m_GraphQueues;

        public RealtimeAcousticPowerQueue(int maxSize)
        {
            if (maxSize <= 0)
            {
                throw new ArgumentOutOfRangeException("Maximum size must be greater than zero.");
            }

            MaxSize = maxSize;

            // Clear also builds the list, so the queues exist before the first Enqueue.
            Clear();
        }

        public void Clear()
        {
            m_GraphQueues = new List<Queue<double>>();
            for (int queueIndex = 0; queueIndex < (int)QueueTypes.MaxTypes; ++queueIndex)
            {
                m_GraphQueues.Add(new Queue<double>(MaxSize));
            }

            // After prefilling, every queue holds exactly MaxSize values, so a graph has a full
            // set of points from the start.
            for (int i = 0; i < MaxSize; ++i)
            {
                m_GraphQueues[0].Enqueue(0);
                EnqueueMarker(QueueTypes.Alarm1, false);
                EnqueueMarker(QueueTypes.Alarm2, false);
                EnqueueMarker(QueueTypes.Event1, false);
                EnqueueMarker(QueueTypes.Event2, false);
            }
        }

        public void Enqueue(Spec2Data spec2Data)
        {
            if (spec2Data == null)
            {
                throw new ArgumentNullException();
            }

            // The sum of the 60 bins, converted to double.
            var acousticPower = (double)spec2Data.CalculateAcousticPower();
            m_GraphQueues[0].Enqueue(acousticPower);

            EnqueueMarker(QueueTypes.Alarm1, spec2Data.Alarm1);
            EnqueueMarker(QueueTypes.Alarm2, spec2Data.Alarm2);
            EnqueueMarker(QueueTypes.Event1, spec2Data.Event1);
            EnqueueMarker(QueueTypes.Event2, spec2Data.Event2);

            // Each queue now holds MaxSize + 1 values, so one oldest value is dropped from each.
            ClampGraphQueuesSize();
        }

        public double[,] GenerateEmptyDratalinYValues()
        {
            var yValues = new double[(int)QueueTypes.MaxTypes, MaxSize];

            for (int type = 0; type < yValues.GetLength(0); ++type)
            {
                for (int i = 0; i < yValues.GetLength(1); ++i)
                {
                    yValues[type, i] = c_UnusedMarkerOffset;
                }
            }

            return yValues;
        }

        /// <summary>
        /// The array is zeroed first, so rows beyond the five series stay 0, and so do columns
        /// beyond MaxSize. Extra samples are not copied when the array is narrower.
        /// </summary>
        public void UpdateDratalinYValues(double[,] yValues)
        {
            Array.Clear(yValues, 0, yValues.Length);

            int totalTypes = yValues.GetLength(0);
            int totalPlotsPerType = yValues.GetLength(1);
            for (int queueIndex = 0; queueIndex < totalTypes && queueIndex < m_GraphQueues.Count; ++queueIndex)
            {
                // A Queue enumerates from oldest to newest, so column 0 gets the oldest sample.
                var typeEnumerator = m_GraphQueues[queueIndex].GetEnumerator();
                for (int i = 0; i < totalPlotsPerType && typeEnumerator.MoveNext(); ++i)
                {
                    yValues[queueIndex, i] = typeEnumerator.Current;
                }
            }
        }

        private void ClampGraphQueuesSize()
        {
            foreach (var queue in m_GraphQueues)
            {
                while (queue.Count > MaxSize)
                {
                    queue.Dequeue();
                }
            }
        }

        private void EnqueueMarker(QueueTypes type, bool sawEvent)
        {
            int queueIndex = (int)type;
            var markerQueue = m_GraphQueues[queueIndex];

            // A seen marker gets 15240 - 600 * index, for example Alarm1 → 14640, Alarm2 → 14040,
            // Event1 → 13440 and Event2 → 12840. Each type therefore plots on its own level.
            if (sawEvent)
            {
                // Add some index offset to denote the marker belongs to a particular list.
                markerQueue.Enqueue((double)queueIndex * c_UnusedMarkerOffset + c_MaxOffset);
            }
            else
            {
                markerQueue.Enqueue((double)c_UnusedMarkerOffset);
            }
        }
    }
}
