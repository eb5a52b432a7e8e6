/*
 * Builds SampleClass from two strings and checks where each one lands.
 */
using Ch7_CreateConstructor;
using Xunit;

public class SampleClassTests
{
    [Fact]
    public void ConstructorFillsPropertyAndCollection()
    {
        SampleClass sample = new SampleClass("a", "b");
        Assert.Equal("a", sample.Property1);
        Assert.Equal(1, sample.MyCollection.Count);
        // Count is 1 yet index 1 holds the item, so the collection counts from 1.
        Assert.Equal("b", sample.MyCollection[1]);
    }
}
