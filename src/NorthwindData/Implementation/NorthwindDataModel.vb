Imports System.Data.Entity.Core.Metadata.Edm
Imports System.Data.Entity.Core.Objects.DataClasses

' Entity Framework maps the entity classes of NorthwindData.Implementation by their attributes: the
' assembly says that it holds a schema and names its relationships, whose roles the navigation
' properties use.
<Assembly: EdmSchema()>
<Assembly: EdmRelationship("LightSwitchApplication", "FK_Orders_Customers", "Customers", RelationshipMultiplicity.ZeroOrOne, GetType(NorthwindData.Implementation.Customer), "Orders", RelationshipMultiplicity.Many, GetType(NorthwindData.Implementation.Order), True)>
<Assembly: EdmRelationship("LightSwitchApplication", "FK_Order_Details_Orders", "Orders", RelationshipMultiplicity.One, GetType(NorthwindData.Implementation.Order), "Order_Details", RelationshipMultiplicity.Many, GetType(NorthwindData.Implementation.Order_Detail), True)>
