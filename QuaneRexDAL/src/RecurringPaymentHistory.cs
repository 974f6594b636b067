/*
 * Records one entry in the history of a recurring payment, with an order id and a creation time,
 * and keeps its RecurringPayment reference and RecurringPaymentId consistent. Assigning
 * RecurringPayment removes the entry from the previous payment's RecurringPaymentHistories, adds
 * it to the new payment's and copies the payment's Id into RecurringPaymentId. Assigning a
 * RecurringPaymentId that differs from the loaded payment's Id clears the reference.
 */
using System;
using System.Collections.Generic;
using System.Runtime.Serialization.Json;
using System.Xml.Serialization;
using System.Data.Entity.Core.EntityClient;
using System.Data.Entity.Core.Objects;
using System.Data.Entity.Core.Objects.DataClasses;
using System.Linq;

namespace QuaneRex.DAL
{
    public class RecurringPaymentHistory
    {
        private int _recurringPaymentId;
        private QuaneRex.DAL.RecurringPayment _recurringPayment;

        public virtual int Id
        {
            get;
            set;
        }

        public virtual int RecurringPaymentId
        {
            get
            {
                return _recurringPaymentId;
            }
            set
            {
                if (_recurringPaymentId != value)
                {
                    // With no payment loaded, any id is stored as given; with one loaded, only
                    // that payment's own Id keeps the reference.
                    if (RecurringPayment != null && RecurringPayment.Id != value)
                    {
                        RecurringPayment = null;
                    }
                    _recurringPaymentId = value;
                }
            }
        }

        /// <summary>
        /// OrderId is a plain value with no linked reference, so nothing here checks or updates it.
        /// </summary>
        public virtual int OrderId
        {
            get;
            set;
        }

        /// <summary>
        /// The DateTime is stored with whatever Kind the caller gives; nothing here converts it.
        /// </summary>
        public virtual System.DateTime CreatedOnUtc
        {
            get;
            set;
        }


        public virtual QuaneRex.DAL.RecurringPayment RecurringPayment
        {
            get
            {
                return _recurringPayment;
            }
            set
            {
                if (!ReferenceEquals(_recurringPayment, value))
                {
                    var previousValue = _recurringPayment;
                    _recurringPayment = value;
                    FixupRecurringPayment(previousValue);
                }
            }
        }

        private void FixupRecurringPayment(QuaneRex.DAL.RecurringPayment previousValue)
        {
            if (previousValue != null && previousValue.RecurringPaymentHistories.Contains(this))
            {
                previousValue.RecurringPaymentHistories.Remove(this);
            }

            if (RecurringPayment != null)
            {
                if (!RecurringPayment.RecurringPaymentHistories.Contains(this))
                {
                    RecurringPayment.RecurringPaymentHistories.Add(this);
                }
                if (RecurringPaymentId != RecurringPayment.Id)
                {
                    RecurringPaymentId = RecurringPayment.Id;
                }
            }
        }


    }
}
