/*
 * Gives the data layer one Entity Framework object context over the model container nopEntities,
 * with one typed ObjectSet per entity set. A caller builds the context with one of three
 * constructors, which differ only in where the connection comes from. Each constructor turns on
 * lazy loading, so navigation properties fetch related rows the first time they are read. Each set
 * property creates its ObjectSet on first read by passing the entity set name to CreateObjectSet,
 * then keeps it in a private field, so later reads on the same context get that same instance.
 * Adds, edits and deletes made through any set are tracked by this one context and written
 * together when SaveChanges runs on it.
 */
namespace QuaneRex.DAL
{
    #region Contexts
    
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    public class nopEntities : global::System.Data.Entity.Core.Objects.ObjectContext, global::System.Data.Entity.Infrastructure.IObjectContextAdapter
    {
        /// <summary>
        /// The services that reach the ObjectContext through IObjectContextAdapter get this context itself.
        /// </summary>
        global::System.Data.Entity.Core.Objects.ObjectContext global::System.Data.Entity.Infrastructure.IObjectContextAdapter.ObjectContext
        {
            // The interface is implemented explicitly, so this member is only reached after a cast
            // to IObjectContextAdapter. The caller then gets the same instance, with the same
            // tracked entities and connection, not a second context.
            get { return this; }
        }

        /// <summary>
        /// The constructors pass their own string literal rather than this constant, so editing it
        /// changes only what other code reads from it. The name= form makes Entity Framework look
        /// up a connection string entry called nopEntities in the application configuration,
        /// instead of parsing the text as a connection string.
        /// </summary>
        public const string ConnectionString = "name=nopEntities";
        /// <summary>
        /// This holds the same value the constructors pass as the default container.
        /// CreateObjectSet resolves each short set name in that container, so "Orders" means the
        /// Orders set of nopEntities, and this name must match the EntityContainer in the model
        /// metadata.
        /// </summary>
        public const string ContainerName = "nopEntities";

        #region Constructors
    
        /// <summary>
        /// Initializes a new nopEntities object using the connection string found in the 'nopEntities' section of the application configuration file.
        /// </summary>
        public nopEntities()
            : base("name=nopEntities", "nopEntities")
        {
            // Lazy loading is set after the base constructor has built the context. Reading a
            // navigation property on an entity tracked here then queries the related rows on first
            // access. That query needs this context to be alive, so relations used after the
            // context is disposed must be loaded beforehand.
            this.ContextOptions.LazyLoadingEnabled = true;
        }
    
        /// <summary>
        /// Initialize a new nopEntities object.
        /// </summary>
        public nopEntities(string connectionString)
            : base(connectionString, "nopEntities")
        {
            // The argument may be a full entity connection string, holding metadata, provider and
            // store connection string, or a name= reference like the constant above. Either way
            // the container is fixed to nopEntities, and lazy loading is enabled as in the
            // parameterless form.
            this.ContextOptions.LazyLoadingEnabled = true;
        }
    
        /// <summary>
        /// Initialize a new nopEntities object.
        /// </summary>
        public nopEntities(global::System.Data.Entity.Core.EntityClient.EntityConnection connection)
            : base(connection, "nopEntities")
        {
            // This form takes an EntityConnection the caller has already built, so the caller
            // chooses the metadata and store connection, and the context runs its queries and
            // SaveChanges over it. Lazy loading is set the same way as in the other constructors,
            // so behaviour after construction does not depend on which one was used.
            this.ContextOptions.LazyLoadingEnabled = true;
        }

        #endregion

        #region ObjectSet Properties
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<AclRecord> AclRecords
        {
            // The ?? operator evaluates its right side only when the field is null, and the
            // assignment expression yields the new set, which is both stored and returned. On the
            // first read _aclRecords is null, so a set for AclRecords is created and cached. On
            // the second read the cached set comes back with no further call.
            get { return _aclRecords  ?? (_aclRecords = CreateObjectSet<AclRecord>("AclRecords")); }
        }
        /// <summary>
        /// This stays null until AclRecords is first read. It belongs to one context instance and
        /// is never reset, so each new context starts with its own empty cache.
        /// </summary>
        private global::System.Data.Entity.Core.Objects.ObjectSet<AclRecord> _aclRecords;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ActivityLog> ActivityLogs
        {
            // Creating the set runs no database query. A query over ActivityLogs runs only when it
            // is enumerated, and it runs again on each enumeration.
            get { return _activityLogs  ?? (_activityLogs = CreateObjectSet<ActivityLog>("ActivityLogs")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ActivityLog> _activityLogs;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ActivityLogType> ActivityLogTypes
        {
            // CreateObjectSet checks the name against the container metadata. If ActivityLogTypes
            // were misspelled, or did not hold ActivityLogType entities, the exception would
            // surface on this first read and not when the context is constructed.
            get { return _activityLogTypes  ?? (_activityLogTypes = CreateObjectSet<ActivityLogType>("ActivityLogTypes")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ActivityLogType> _activityLogTypes;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Address> Addresses
        {
            // An entity passed to Addresses.AddObject is tracked by this context in the Added
            // state. It is inserted only when SaveChanges runs on this same context.
            get { return _addresses  ?? (_addresses = CreateObjectSet<Address>("Addresses")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Address> _addresses;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Affiliate> Affiliates
        {
            // The cache is per context, so two nopEntities instances give two separate Affiliates
            // sets. An entity tracked by one of them cannot be attached to the other while the
            // first still tracks it.
            get { return _affiliates  ?? (_affiliates = CreateObjectSet<Affiliate>("Affiliates")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Affiliate> _affiliates;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<BackInStockSubscription> BackInStockSubscriptions
        {
            // The string names the entity set and the generic argument names the entity type, and
            // the model must pair them. Here BackInStockSubscriptions is the set and
            // BackInStockSubscription the type, the plural-set, singular-type pattern that most
            // properties in this class follow.
            get { return _backInStockSubscriptions  ?? (_backInStockSubscriptions = CreateObjectSet<BackInStockSubscription>("BackInStockSubscriptions")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<BackInStockSubscription> _backInStockSubscriptions;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<BlogComment> BlogComments
        {
            // DeleteObject on BlogComments marks a tracked entity Deleted. The row is removed at
            // the next SaveChanges of this context, and is untouched if the context is dropped
            // before that.
            get { return _blogComments  ?? (_blogComments = CreateObjectSet<BlogComment>("BlogComments")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<BlogComment> _blogComments;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<BlogPost> BlogPosts
        {
            // LINQ written against BlogPosts is translated into a store query by this context.
            // With lazy loading on, related entities of a loaded post are fetched when their
            // navigation property is first read, not as part of the first query.
            get { return _blogPosts  ?? (_blogPosts = CreateObjectSet<BlogPost>("BlogPosts")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<BlogPost> _blogPosts;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Campaign> Campaigns
        {
            // Once _campaigns holds a set, every read returns that instance, so
            // ReferenceEquals(ctx.Campaigns, ctx.Campaigns) is true for a given context.
            get { return _campaigns  ?? (_campaigns = CreateObjectSet<Campaign>("Campaigns")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Campaign> _campaigns;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Category> Categories
        {
            // "Categories" is resolved in the default container set by the constructor, giving
            // nopEntities.Categories. The string must match the set name in the model exactly,
            // including case.
            get { return _categories  ?? (_categories = CreateObjectSet<Category>("Categories")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Category> _categories;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<CategoryTemplate> CategoryTemplates
        {
            // This short-name call resolves only because a default container name was supplied.
            // Each constructor here supplies nopEntities, so short names work whichever overload
            // built the context.
            get { return _categoryTemplates  ?? (_categoryTemplates = CreateObjectSet<CategoryTemplate>("CategoryTemplates")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<CategoryTemplate> _categoryTemplates;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<CheckoutAttribute> CheckoutAttributes
        {
            // After the first read, getting CheckoutAttributes costs only a null check, so queries
            // may use the property directly each time rather than keeping it in a local.
            get { return _checkoutAttributes  ?? (_checkoutAttributes = CreateObjectSet<CheckoutAttribute>("CheckoutAttributes")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<CheckoutAttribute> _checkoutAttributes;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<CheckoutAttributeValue> CheckoutAttributeValues
        {
            // Changes to entities loaded through CheckoutAttributeValues are picked up by this
            // context's change tracking. They are saved with any other pending changes in one
            // SaveChanges call.
            get { return _checkoutAttributeValues  ?? (_checkoutAttributeValues = CreateObjectSet<CheckoutAttributeValue>("CheckoutAttributeValues")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<CheckoutAttributeValue> _checkoutAttributeValues;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Country> Countries
        {
            // A query through Countries attaches its results to this context by default. Loading
            // the same key twice in one context yields the same object instance, not a second
            // copy.
            get { return _countries  ?? (_countries = CreateObjectSet<Country>("Countries")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Country> _countries;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<CrossSellProduct> CrossSellProducts
        {
            // Like every set here, CrossSellProducts is bound to this context. Dispose the
            // context, and its queries can no longer run.
            get { return _crossSellProducts  ?? (_crossSellProducts = CreateObjectSet<CrossSellProduct>("CrossSellProducts")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<CrossSellProduct> _crossSellProducts;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Currency> Currencies
        {
            // Reading Currencies for the first time only builds the set object. The connection is
            // used when a query over it is enumerated or when SaveChanges runs.
            get { return _currencies  ?? (_currencies = CreateObjectSet<Currency>("Currencies")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Currency> _currencies;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Customer> Customers
        {
            // With lazy loading on, reading a navigation property of a Customer loaded here runs
            // an extra query at that moment. A loop over many customers that reads such a property
            // issues one query per entity, unless the relation is loaded up front with Include.
            get { return _customers  ?? (_customers = CreateObjectSet<Customer>("Customers")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Customer> _customers;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<CustomerContent> CustomerContents
        {
            // The type argument fixes what CustomerContents queries return and what AddObject
            // accepts. Passing an object of another type does not compile.
            get { return _customerContents  ?? (_customerContents = CreateObjectSet<CustomerContent>("CustomerContents")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<CustomerContent> _customerContents;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<CustomerRole> CustomerRoles
        {
            // CustomerRoles follows the same lazy creation as the sets above: null on a fresh
            // context, filled on first read, reused afterwards.
            get { return _customerRoles  ?? (_customerRoles = CreateObjectSet<CustomerRole>("CustomerRoles")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<CustomerRole> _customerRoles;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<DeliveryDate> DeliveryDates
        {
            // The set name DeliveryDates must exist in the nopEntities container. Renaming it in
            // the model without changing this string makes the first read of this property throw.
            get { return _deliveryDates  ?? (_deliveryDates = CreateObjectSet<DeliveryDate>("DeliveryDates")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<DeliveryDate> _deliveryDates;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Discount> Discounts
        {
            // Discounts, DiscountRequirements and DiscountUsageHistories are separate sets with
            // separate fields. Reading one of them does not create the other two.
            get { return _discounts  ?? (_discounts = CreateObjectSet<Discount>("Discounts")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Discount> _discounts;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<DiscountRequirement> DiscountRequirements
        {
            // An entity added through DiscountRequirements joins the same pending changes as
            // entities added through any other set of this context, and they are all written by
            // one SaveChanges.
            get { return _discountRequirements  ?? (_discountRequirements = CreateObjectSet<DiscountRequirement>("DiscountRequirements")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<DiscountRequirement> _discountRequirements;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<DiscountUsageHistory> DiscountUsageHistories
        {
            // The set name uses the plural ending "Histories", and the string must carry it
            // exactly, because the model's set name is what is looked up, not anything built from
            // the type name.
            get { return _discountUsageHistories  ?? (_discountUsageHistories = CreateObjectSet<DiscountUsageHistory>("DiscountUsageHistories")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<DiscountUsageHistory> _discountUsageHistories;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Download> Downloads
        {
            // Downloads is created on demand like the others. Entities read through it stay
            // attached to this context until they are detached or the context is disposed.
            get { return _downloads  ?? (_downloads = CreateObjectSet<Download>("Downloads")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Download> _downloads;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<EmailAccount> EmailAccounts
        {
            // EmailAccounts gives typed access to its set. Filters added through LINQ are sent to
            // the store rather than applied in memory, as long as they stay on the IQueryable
            // side.
            get { return _emailAccounts  ?? (_emailAccounts = CreateObjectSet<EmailAccount>("EmailAccounts")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<EmailAccount> _emailAccounts;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ExternalAuthenticationRecord> ExternalAuthenticationRecords
        {
            // ExternalAuthenticationRecords uses the longest plain set name in this group. Any
            // mismatch with the model name shows up only when this property is first read.
            get { return _externalAuthenticationRecords  ?? (_externalAuthenticationRecords = CreateObjectSet<ExternalAuthenticationRecord>("ExternalAuthenticationRecords")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ExternalAuthenticationRecord> _externalAuthenticationRecords;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Forum> Forums_Forum
        {
            // The property has the same name as its entity type. C# resolves the generic argument
            // Forums_Forum to the type and the member to the property, so both compile side by
            // side. The set name here equals the type name rather than a plural.
            get { return _forums_Forum  ?? (_forums_Forum = CreateObjectSet<Forums_Forum>("Forums_Forum")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Forum> _forums_Forum;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Group> Forums_Group
        {
            // Like Forums_Forum, this set keeps the singular type name as its set name, so the
            // string is "Forums_Group", with no plural ending.
            get { return _forums_Group  ?? (_forums_Group = CreateObjectSet<Forums_Group>("Forums_Group")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Group> _forums_Group;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Post> Forums_Post
        {
            // Forums_Post follows the same same-name pattern. The generic argument still refers to
            // the type even though a property of that name is declared in this class.
            get { return _forums_Post  ?? (_forums_Post = CreateObjectSet<Forums_Post>("Forums_Post")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Post> _forums_Post;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Forums_PrivateMessage> Forums_PrivateMessage
        {
            // The string must match the model's set name, Forums_PrivateMessage, exactly. Here the
            // set name and the type name happen to be equal.
            get { return _forums_PrivateMessage  ?? (_forums_PrivateMessage = CreateObjectSet<Forums_PrivateMessage>("Forums_PrivateMessage")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Forums_PrivateMessage> _forums_PrivateMessage;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Subscription> Forums_Subscription
        {
            // Forums_Subscription is created once per context on first read and then reused for
            // the context's lifetime.
            get { return _forums_Subscription  ?? (_forums_Subscription = CreateObjectSet<Forums_Subscription>("Forums_Subscription")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Subscription> _forums_Subscription;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Topic> Forums_Topic
        {
            // The last Forums_ set also keeps the same name for property, set and type. Queries
            // over it attach results to this context like every other set.
            get { return _forums_Topic  ?? (_forums_Topic = CreateObjectSet<Forums_Topic>("Forums_Topic")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Forums_Topic> _forums_Topic;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<GenericAttribute> GenericAttributes
        {
            // GenericAttributes is a separate set whose entities are tracked by this context.
            // Changes to them are saved with the context's other pending changes.
            get { return _genericAttributes  ?? (_genericAttributes = CreateObjectSet<GenericAttribute>("GenericAttributes")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<GenericAttribute> _genericAttributes;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<GiftCard> GiftCards
        {
            // GiftCards and GiftCardUsageHistories are independent lazily created sets. Adding to
            // one does not touch the other unless the model relates the two entities.
            get { return _giftCards  ?? (_giftCards = CreateObjectSet<GiftCard>("GiftCards")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<GiftCard> _giftCards;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<GiftCardUsageHistory> GiftCardUsageHistories
        {
            // The field behind GiftCardUsageHistories is filled on first access. Before that, the
            // context holds no set object for this entity.
            get { return _giftCardUsageHistories  ?? (_giftCardUsageHistories = CreateObjectSet<GiftCardUsageHistory>("GiftCardUsageHistories")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<GiftCardUsageHistory> _giftCardUsageHistories;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<GoogleProduct> GoogleProducts
        {
            // GoogleProducts is resolved by set name in the nopEntities container. The type
            // argument GoogleProduct must be the entity type the model assigns to that set.
            get { return _googleProducts  ?? (_googleProducts = CreateObjectSet<GoogleProduct>("GoogleProducts")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<GoogleProduct> _googleProducts;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Language> Languages
        {
            // Languages is a cached ObjectSet. Holding a reference to it beyond the context's
            // disposal gives a set whose queries can no longer run.
            get { return _languages  ?? (_languages = CreateObjectSet<Language>("Languages")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Language> _languages;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<LocaleStringResource> LocaleStringResources
        {
            // LocaleStringResources follows the plural-set, singular-type naming. The string is
            // the set name only, with no container prefix, because the default container supplies
            // it.
            get { return _localeStringResources  ?? (_localeStringResources = CreateObjectSet<LocaleStringResource>("LocaleStringResources")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<LocaleStringResource> _localeStringResources;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<LocalizedProperty> LocalizedProperties
        {
            // The set name ends in "Properties" while the type is LocalizedProperty, so the two
            // cannot be derived from each other by appending a letter.
            get { return _localizedProperties  ?? (_localizedProperties = CreateObjectSet<LocalizedProperty>("LocalizedProperties")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<LocalizedProperty> _localizedProperties;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Log> Logs
        {
            // Logs is built on first read. Entities added through it are inserted when SaveChanges
            // runs, in the same call as any other pending changes of this context.
            get { return _logs  ?? (_logs = CreateObjectSet<Log>("Logs")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Log> _logs;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Manufacturer> Manufacturers
        {
            // Manufacturers and ManufacturerTemplates each keep their own cached set. Neither read
            // forces the other to be created.
            get { return _manufacturers  ?? (_manufacturers = CreateObjectSet<Manufacturer>("Manufacturers")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Manufacturer> _manufacturers;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ManufacturerTemplate> ManufacturerTemplates
        {
            // ManufacturerTemplates must match a set in the model's container. A mismatch throws
            // on first read of this property rather than at construction.
            get { return _manufacturerTemplates  ?? (_manufacturerTemplates = CreateObjectSet<ManufacturerTemplate>("ManufacturerTemplates")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ManufacturerTemplate> _manufacturerTemplates;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<MeasureDimension> MeasureDimensions
        {
            // MeasureDimensions and MeasureWeights are independent sets, and each one's field
            // starts null on a new context.
            get { return _measureDimensions  ?? (_measureDimensions = CreateObjectSet<MeasureDimension>("MeasureDimensions")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<MeasureDimension> _measureDimensions;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<MeasureWeight> MeasureWeights
        {
            // MeasureWeights is created lazily, so a context that never reads it never calls
            // CreateObjectSet for this set.
            get { return _measureWeights  ?? (_measureWeights = CreateObjectSet<MeasureWeight>("MeasureWeights")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<MeasureWeight> _measureWeights;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<MessageTemplate> MessageTemplates
        {
            // The set for MessageTemplates is reused across reads. Queries built from it on
            // different reads still go through the same context and change tracker.
            get { return _messageTemplates  ?? (_messageTemplates = CreateObjectSet<MessageTemplate>("MessageTemplates")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<MessageTemplate> _messageTemplates;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<News> News
        {
            // Property, set and entity type all carry the name News, so the set name here has no
            // added plural ending. The exact set name from the model is what must be passed.
            get { return _news  ?? (_news = CreateObjectSet<News>("News")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<News> _news;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<NewsComment> NewsComments
        {
            // NewsComments is one of the lazily cached sets. Its entities, once loaded, can reach
            // related entities through navigation properties thanks to the lazy loading turned on
            // in the constructors.
            get { return _newsComments  ?? (_newsComments = CreateObjectSet<NewsComment>("NewsComments")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<NewsComment> _newsComments;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<NewsLetterSubscription> NewsLetterSubscriptions
        {
            // NewsLetterSubscriptions is resolved by its exact set name. Changing the
            // capitalisation of the string would no longer match the model.
            get { return _newsLetterSubscriptions  ?? (_newsLetterSubscriptions = CreateObjectSet<NewsLetterSubscription>("NewsLetterSubscriptions")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<NewsLetterSubscription> _newsLetterSubscriptions;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductAttributeCombination> ProductAttributeCombinations
        {
            // ProductAttributeCombinations keeps its own backing field, separate from
            // ProductVariantAttributeCombinations further down. They are two different sets with
            // two different entity types.
            get { return _productAttributeCombinations  ?? (_productAttributeCombinations = CreateObjectSet<ProductAttributeCombination>("ProductAttributeCombinations")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductAttributeCombination> _productAttributeCombinations;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductAttributeValue> ProductAttributeValues
        {
            // ProductAttributeValues and ProductVariantAttributeValues are distinct sets. Each is
            // created on its own first read.
            get { return _productAttributeValues  ?? (_productAttributeValues = CreateObjectSet<ProductAttributeValue>("ProductAttributeValues")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductAttributeValue> _productAttributeValues;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Product_ProductAttribute_Mapping> Product_ProductAttribute_Mapping
        {
            // For this mapping set the property, set and type names are identical, and the
            // underscores are part of the model's set name.
            get { return _product_ProductAttribute_Mapping  ?? (_product_ProductAttribute_Mapping = CreateObjectSet<Product_ProductAttribute_Mapping>("Product_ProductAttribute_Mapping")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Product_ProductAttribute_Mapping> _product_ProductAttribute_Mapping;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexAttrDetail> QuaneRexAttrDetails
        {
            // This set and the three QuaneRex sets after it are resolved through the same
            // container as the shop tables. Their entity set names must exist in the same model
            // metadata as the rest.
            get { return _quaneRexAttrDetails  ?? (_quaneRexAttrDetails = CreateObjectSet<QuaneRexAttrDetail>("QuaneRexAttrDetails")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexAttrDetail> _quaneRexAttrDetails;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexAttrDetail_PVAV_Mapping> QuaneRexAttrDetail_PVAV_Mapping
        {
            // The set name QuaneRexAttrDetail_PVAV_Mapping is used exactly as the model declares
            // it. The property gives it typed access within this same context.
            get { return _quaneRexAttrDetail_PVAV_Mapping  ?? (_quaneRexAttrDetail_PVAV_Mapping = CreateObjectSet<QuaneRexAttrDetail_PVAV_Mapping>("QuaneRexAttrDetail_PVAV_Mapping")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexAttrDetail_PVAV_Mapping> _quaneRexAttrDetail_PVAV_Mapping;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexAttrHeader> QuaneRexAttrHeaders
        {
            // The plural name QuaneRexAttrHeaders is the entity set name, while the entity type is
            // QuaneRexAttrHeader. Only the set name belongs in the string.
            get { return _quaneRexAttrHeaders  ?? (_quaneRexAttrHeaders = CreateObjectSet<QuaneRexAttrHeader>("QuaneRexAttrHeaders")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexAttrHeader> _quaneRexAttrHeaders;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexAttrHeader_ProductVariant_Mapping> QuaneRexAttrHeader_ProductVariant_Mapping
        {
            // Like the other mapping sets, QuaneRexAttrHeader_ProductVariant_Mapping uses one name
            // for property, set and type. Its entities are tracked and saved by this context
            // alongside all others.
            get { return _quaneRexAttrHeader_ProductVariant_Mapping  ?? (_quaneRexAttrHeader_ProductVariant_Mapping = CreateObjectSet<QuaneRexAttrHeader_ProductVariant_Mapping>("QuaneRexAttrHeader_ProductVariant_Mapping")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexAttrHeader_ProductVariant_Mapping> _quaneRexAttrHeader_ProductVariant_Mapping;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Order> Orders
        {
            // Orders is created on first read. Entities added to it and entities added to related
            // sets such as OrderNotes are inserted in one SaveChanges of this context.
            get { return _orders  ?? (_orders = CreateObjectSet<Order>("Orders")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Order> _orders;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<OrderNote> OrderNotes
        {
            // OrderNotes keeps its own cached set. Reading it does not load any orders; related
            // rows come in through navigation properties or explicit queries.
            get { return _orderNotes  ?? (_orderNotes = CreateObjectSet<OrderNote>("OrderNotes")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<OrderNote> _orderNotes;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<OrderProductVariant> OrderProductVariants
        {
            // OrderProductVariants is resolved by set name in the default container, with
            // OrderProductVariant as the entity type the model must assign to it.
            get { return _orderProductVariants  ?? (_orderProductVariants = CreateObjectSet<OrderProductVariant>("OrderProductVariants")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<OrderProductVariant> _orderProductVariants;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<PermissionRecord> PermissionRecords
        {
            // PermissionRecords is a lazily created set. A context that never reads it never
            // builds one.
            get { return _permissionRecords  ?? (_permissionRecords = CreateObjectSet<PermissionRecord>("PermissionRecords")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<PermissionRecord> _permissionRecords;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Picture> Pictures
        {
            // Pictures follows the same cache pattern. After the first read, later reads return
            // the stored set without calling CreateObjectSet.
            get { return _pictures  ?? (_pictures = CreateObjectSet<Picture>("Pictures")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Picture> _pictures;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Poll> Polls
        {
            // Polls and PollAnswers are independent sets, each created on its own first access.
            get { return _polls  ?? (_polls = CreateObjectSet<Poll>("Polls")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Poll> _polls;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<PollAnswer> PollAnswers
        {
            // PollAnswers is built from the set name given here. The model's container must hold a
            // set of that name for PollAnswer entities.
            get { return _pollAnswers  ?? (_pollAnswers = CreateObjectSet<PollAnswer>("PollAnswers")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<PollAnswer> _pollAnswers;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Product> Products
        {
            // Products is created once per context. Queries over it attach loaded entities to this
            // context, so two queries returning the same key share one object.
            get { return _products  ?? (_products = CreateObjectSet<Product>("Products")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Product> _products;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Product_Category_Mapping> Product_Category_Mapping
        {
            // This mapping set uses identical property, set and type names, including the
            // underscores.
            get { return _product_Category_Mapping  ?? (_product_Category_Mapping = CreateObjectSet<Product_Category_Mapping>("Product_Category_Mapping")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Product_Category_Mapping> _product_Category_Mapping;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Product_Manufacturer_Mapping> Product_Manufacturer_Mapping
        {
            // Product_Manufacturer_Mapping is cached like the other sets, and its entities are
            // saved with this context's other pending changes.
            get { return _product_Manufacturer_Mapping  ?? (_product_Manufacturer_Mapping = CreateObjectSet<Product_Manufacturer_Mapping>("Product_Manufacturer_Mapping")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Product_Manufacturer_Mapping> _product_Manufacturer_Mapping;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Product_Picture_Mapping> Product_Picture_Mapping
        {
            // Product_Picture_Mapping must match the model's set name exactly. A mismatch surfaces
            // on the first read of this property.
            get { return _product_Picture_Mapping  ?? (_product_Picture_Mapping = CreateObjectSet<Product_Picture_Mapping>("Product_Picture_Mapping")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Product_Picture_Mapping> _product_Picture_Mapping;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Product_SpecificationAttribute_Mapping> Product_SpecificationAttribute_Mapping
        {
            // This is the longest mapping set name in the class. The string and the generic
            // argument are the same text and must both match the model.
            get { return _product_SpecificationAttribute_Mapping  ?? (_product_SpecificationAttribute_Mapping = CreateObjectSet<Product_SpecificationAttribute_Mapping>("Product_SpecificationAttribute_Mapping")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Product_SpecificationAttribute_Mapping> _product_SpecificationAttribute_Mapping;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductAttribute> ProductAttributes
        {
            // ProductAttributes is a separate set from Product_ProductAttribute_Mapping above.
            // Entities of one are not returned by queries over the other.
            get { return _productAttributes  ?? (_productAttributes = CreateObjectSet<ProductAttribute>("ProductAttributes")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductAttribute> _productAttributes;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductReview> ProductReviews
        {
            // ProductReviews is built on first read and reused afterwards for this context.
            get { return _productReviews  ?? (_productReviews = CreateObjectSet<ProductReview>("ProductReviews")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductReview> _productReviews;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductReviewHelpfulness> ProductReviewHelpfulnesses
        {
            // The set name uses the plural ending "Helpfulnesses" exactly as the model declares
            // it, so the string cannot be shortened to the type name.
            get { return _productReviewHelpfulnesses  ?? (_productReviewHelpfulnesses = CreateObjectSet<ProductReviewHelpfulness>("ProductReviewHelpfulnesses")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductReviewHelpfulness> _productReviewHelpfulnesses;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductTag> ProductTags
        {
            // ProductTags is a cached set. Entities deleted through it are removed only at the
            // next SaveChanges.
            get { return _productTags  ?? (_productTags = CreateObjectSet<ProductTag>("ProductTags")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductTag> _productTags;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductTemplate> ProductTemplates
        {
            // ProductTemplates is resolved in the nopEntities container like the other templates
            // sets.
            get { return _productTemplates  ?? (_productTemplates = CreateObjectSet<ProductTemplate>("ProductTemplates")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductTemplate> _productTemplates;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductVariant> ProductVariants
        {
            // ProductVariants is created once per context. With lazy loading on, reading its
            // navigation properties runs queries through this same context.
            get { return _productVariants  ?? (_productVariants = CreateObjectSet<ProductVariant>("ProductVariants")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductVariant> _productVariants;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductVariant_ProductAttribute_Mapping> ProductVariant_ProductAttribute_Mapping
        {
            // This mapping set shares its text across property, set and type. It is a separate set
            // from Product_ProductAttribute_Mapping, with its own backing field.
            get { return _productVariant_ProductAttribute_Mapping  ?? (_productVariant_ProductAttribute_Mapping = CreateObjectSet<ProductVariant_ProductAttribute_Mapping>("ProductVariant_ProductAttribute_Mapping")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductVariant_ProductAttribute_Mapping> _productVariant_ProductAttribute_Mapping;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductVariantAttributeCombination> ProductVariantAttributeCombinations
        {
            // ProductVariantAttributeCombinations has its own field, separate from
            // ProductAttributeCombinations, so the two sets never share an instance.
            get { return _productVariantAttributeCombinations  ?? (_productVariantAttributeCombinations = CreateObjectSet<ProductVariantAttributeCombination>("ProductVariantAttributeCombinations")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductVariantAttributeCombination> _productVariantAttributeCombinations;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ProductVariantAttributeValue> ProductVariantAttributeValues
        {
            // ProductVariantAttributeValues is created on first read. Its entities are tracked by
            // this context like those of every other set.
            get { return _productVariantAttributeValues  ?? (_productVariantAttributeValues = CreateObjectSet<ProductVariantAttributeValue>("ProductVariantAttributeValues")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ProductVariantAttributeValue> _productVariantAttributeValues;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexBulkEdit> QuaneRexBulkEdits
        {
            // QuaneRexBulkEdits is resolved by set name in the same container as the other sets.
            // Its entities are saved in the same SaveChanges as any pending shop changes.
            get { return _quaneRexBulkEdits  ?? (_quaneRexBulkEdits = CreateObjectSet<QuaneRexBulkEdit>("QuaneRexBulkEdits")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<QuaneRexBulkEdit> _quaneRexBulkEdits;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<QueuedEmail> QueuedEmails
        {
            // QueuedEmails is a lazily created set. Entities added to it are inserted when
            // SaveChanges runs on this context.
            get { return _queuedEmails  ?? (_queuedEmails = CreateObjectSet<QueuedEmail>("QueuedEmails")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<QueuedEmail> _queuedEmails;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<RecurringPayment> RecurringPayments
        {
            // RecurringPayments and RecurringPaymentHistories are separate sets, each with its own
            // field that starts null.
            get { return _recurringPayments  ?? (_recurringPayments = CreateObjectSet<RecurringPayment>("RecurringPayments")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<RecurringPayment> _recurringPayments;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<RecurringPaymentHistory> RecurringPaymentHistories
        {
            // The set name ends in "Histories" while the type is RecurringPaymentHistory. Only the
            // set name goes in the string.
            get { return _recurringPaymentHistories  ?? (_recurringPaymentHistories = CreateObjectSet<RecurringPaymentHistory>("RecurringPaymentHistories")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<RecurringPaymentHistory> _recurringPaymentHistories;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<RelatedProduct> RelatedProducts
        {
            // RelatedProducts is built on first access and reused for the lifetime of this
            // context.
            get { return _relatedProducts  ?? (_relatedProducts = CreateObjectSet<RelatedProduct>("RelatedProducts")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<RelatedProduct> _relatedProducts;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ReturnRequest> ReturnRequests
        {
            // ReturnRequests is resolved by exact set name. A name the model does not contain
            // throws on this first read.
            get { return _returnRequests  ?? (_returnRequests = CreateObjectSet<ReturnRequest>("ReturnRequests")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ReturnRequest> _returnRequests;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<RewardPointsHistory> RewardPointsHistories
        {
            // RewardPointsHistories pairs a plural set name with the singular type
            // RewardPointsHistory, matching how the model names them.
            get { return _rewardPointsHistories  ?? (_rewardPointsHistories = CreateObjectSet<RewardPointsHistory>("RewardPointsHistories")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<RewardPointsHistory> _rewardPointsHistories;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ScheduleTask> ScheduleTasks
        {
            // ScheduleTasks is cached per context, so a long-lived context keeps returning the
            // same set, with whatever entities it has loaded still tracked.
            get { return _scheduleTasks  ?? (_scheduleTasks = CreateObjectSet<ScheduleTask>("ScheduleTasks")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ScheduleTask> _scheduleTasks;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Setting> Settings
        {
            // Settings is a lazily created set. Changed entities loaded through it are written by
            // this context's SaveChanges.
            get { return _settings  ?? (_settings = CreateObjectSet<Setting>("Settings")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Setting> _settings;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Shipment> Shipments
        {
            // Shipments has its own cached set, separate from the Shipment_OrderProductVariant set
            // below.
            get { return _shipments  ?? (_shipments = CreateObjectSet<Shipment>("Shipments")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Shipment> _shipments;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Shipment_OrderProductVariant> Shipment_OrderProductVariant
        {
            // This set keeps the singular name of its type, Shipment_OrderProductVariant, with no
            // plural form, so the string carries that exact text.
            get { return _shipment_OrderProductVariant  ?? (_shipment_OrderProductVariant = CreateObjectSet<Shipment_OrderProductVariant>("Shipment_OrderProductVariant")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Shipment_OrderProductVariant> _shipment_OrderProductVariant;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ShippingByWeight> ShippingByWeights
        {
            // ShippingByWeights is created on first read and reused afterwards.
            get { return _shippingByWeights  ?? (_shippingByWeights = CreateObjectSet<ShippingByWeight>("ShippingByWeights")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ShippingByWeight> _shippingByWeights;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ShippingMethod> ShippingMethods
        {
            // ShippingMethods is resolved in the default container, with ShippingMethod as its
            // entity type.
            get { return _shippingMethods  ?? (_shippingMethods = CreateObjectSet<ShippingMethod>("ShippingMethods")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ShippingMethod> _shippingMethods;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<ShoppingCartItem> ShoppingCartItems
        {
            // ShoppingCartItems is a cached set. Items added and removed through it are applied
            // together at the next SaveChanges of this context.
            get { return _shoppingCartItems  ?? (_shoppingCartItems = CreateObjectSet<ShoppingCartItem>("ShoppingCartItems")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<ShoppingCartItem> _shoppingCartItems;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<SpecificationAttribute> SpecificationAttributes
        {
            // SpecificationAttributes and SpecificationAttributeOptions are separate sets with
            // separate fields.
            get { return _specificationAttributes  ?? (_specificationAttributes = CreateObjectSet<SpecificationAttribute>("SpecificationAttributes")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<SpecificationAttribute> _specificationAttributes;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<SpecificationAttributeOption> SpecificationAttributeOptions
        {
            // SpecificationAttributeOptions is built lazily, so it costs nothing until first read.
            get { return _specificationAttributeOptions  ?? (_specificationAttributeOptions = CreateObjectSet<SpecificationAttributeOption>("SpecificationAttributeOptions")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<SpecificationAttributeOption> _specificationAttributeOptions;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<StateProvince> StateProvinces
        {
            // StateProvinces is resolved by set name. Results of its queries are attached to this
            // context by default.
            get { return _stateProvinces  ?? (_stateProvinces = CreateObjectSet<StateProvince>("StateProvinces")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<StateProvince> _stateProvinces;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<StoreMapping> StoreMappings
        {
            // StoreMappings and Stores are independent sets. Reading one does not create the
            // other.
            get { return _storeMappings  ?? (_storeMappings = CreateObjectSet<StoreMapping>("StoreMappings")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<StoreMapping> _storeMappings;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Store> Stores
        {
            // Here the property name Stores is the set name and Store the type, so the plural-set,
            // singular-type pairing holds.
            get { return _stores  ?? (_stores = CreateObjectSet<Store>("Stores")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Store> _stores;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<TaxCategory> TaxCategories
        {
            // TaxCategories uses the "ies" plural that the model gives this set. The string must
            // carry it exactly.
            get { return _taxCategories  ?? (_taxCategories = CreateObjectSet<TaxCategory>("TaxCategories")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<TaxCategory> _taxCategories;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<TaxRate> TaxRates
        {
            // TaxRates is a cached set created on first read.
            get { return _taxRates  ?? (_taxRates = CreateObjectSet<TaxRate>("TaxRates")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<TaxRate> _taxRates;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<TierPrice> TierPrices
        {
            // TierPrices is resolved in the nopEntities container. Its entities take part in this
            // context's change tracking.
            get { return _tierPrices  ?? (_tierPrices = CreateObjectSet<TierPrice>("TierPrices")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<TierPrice> _tierPrices;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Topic> Topics
        {
            // Topics is created once per context and returned unchanged on later reads.
            get { return _topics  ?? (_topics = CreateObjectSet<Topic>("Topics")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Topic> _topics;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<UrlRecord> UrlRecords
        {
            // A new table added to the model needs a matching property, with a backing field
            // and the exact entity set name, to be reachable through this context in the same
            // lazily created way.
            get { return _urlRecords  ?? (_urlRecords = CreateObjectSet<UrlRecord>("UrlRecords")); }
        }
        /// <summary>
        /// The backing field for UrlRecords is null until that property's first read, like every
        /// other field of this kind in the class.
        /// </summary>
        private global::System.Data.Entity.Core.Objects.ObjectSet<UrlRecord> _urlRecords;

    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Vendor> Vendors
        {
            // Vendors is built on first access. Its entities are tracked and saved by this context
            // together with the rest.
            get { return _vendors  ?? (_vendors = CreateObjectSet<Vendor>("Vendors")); }
        }
        private global::System.Data.Entity.Core.Objects.ObjectSet<Vendor> _vendors;
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public global::System.Data.Entity.Core.Objects.ObjectSet<Warehouse> Warehouses
        {
            // Warehouses is the last set declared. Its creation and caching match the other sets,
            // and the string must equal the model's set name.
            get { return _warehouses  ?? (_warehouses = CreateObjectSet<Warehouse>("Warehouses")); }
        }
        /// <summary>
        /// This field starts null and is filled by the first read of Warehouses. Like every backing
        /// field here, it lives as long as the context.
        /// </summary>
        private global::System.Data.Entity.Core.Objects.ObjectSet<Warehouse> _warehouses;
        #endregion

    }

    #endregion

    }
