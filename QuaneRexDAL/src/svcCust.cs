/*
 * Finds the customer who signs in to the tool, by user name or by e-mail, and tells whether that
 * customer holds a role (the login asks for role 1, the administrators).
 */
using System.Linq;

namespace QuaneRex.DAL
{
    public class svcCust
    {
        private nopEntities en = new nopEntities();

        /// <summary>
        /// The customer with this user name, deleted and inactive ones included; null when none.
        /// </summary>
        public Customer GetCustomerByUserName(string username)
        {
            return en.Customers.Where(z => z.Username == username).FirstOrDefault();
        }

        /// <summary>
        /// The customer with this e-mail address, deleted and inactive ones included; null when none.
        /// </summary>
        public Customer GetCustomerByEmail(string email)
        {
            return en.Customers.Where(z => z.Email == email).FirstOrDefault();
        }

        /// <summary>
        /// customerRoleId when the customer holds that role, else 0.
        /// </summary>
        public int GetCustomerRoleByCustomerRoleIdandCustomerId(int customerId, int customerRoleId)
        {
            return en.Customers.Where(z => z.Id == customerId)
                     .SelectMany(z => z.CustomerRoles)
                     .Where(r => r.Id == customerRoleId)
                     .Select(r => r.Id)
                     .FirstOrDefault();
        }
    }
}
