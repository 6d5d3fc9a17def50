<Assembly: NUnit.Framework.Apartment(Threading.ApartmentState.STA)>
<Assembly: NUnit.Framework.NonParallelizable>
