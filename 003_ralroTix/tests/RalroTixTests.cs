/*
 * Xunit tests fixing the public behaviour of CDictionary, CloConfiguration, CloOutData,
 * MappointFile and ProfileFile: duplicate keys, copies and lookups; factor rounding and cloning;
 * output equality and derived values; range fallback and independent profile copies.
 */
using System;
using System.Collections.Generic;
using ralroTix;
using Xunit;

namespace ralroTix.Tests
{
    public class CDictionaryTests
    {
        [Fact]
        public void AddKeepsFirstValueAndLookupOfMissingKeyThrows()
        {
            var dic = new CDictionary<string, string>();
            dic.Add("a", "first");
            // A duplicate key is ignored whether it comes as key and value or as a ready CDic_dt
            // entry, so Count stays 2.
            dic.Add(new CDic_dt<string, string>("a", "second"));
            dic.Add("b", "other");
            Assert.Equal(2, dic.Count);
            Assert.Equal("first", dic.GetValueFromKey("a"));
            // FindKeyEntry gives the entry's position: "b" was added second, so 1.
            Assert.Equal(1, dic.FindKeyEntry("b"));
            Assert.Throws<KeyNotFoundException>(() => dic.GetValueFromKey("z"));
        }

        [Fact]
        public void CopyHasOwnListAndSameEntries()
        {
            var src = new CDictionary<string, string>();
            src.Add("a", "1");
            src.Add("b", "2");
            // The copy constructor gives the copy its own list: removing from the copy leaves src
            // with 2 entries, while the entries themselves are the same objects.
            var copy = new CDictionary<string, string>(src);
            copy.RemoveAt(0);
            Assert.Equal(2, src.Count);
            Assert.Same(src[1], copy[0]);
            // CheckItem matches a fresh entry with the same key and value, so it does not compare
            // by reference.
            Assert.True(copy.CheckItem(new CDic_dt<string, string>("b", "2")));
            Assert.False(copy.CheckItem(new CDic_dt<string, string>("a", "1")));
        }
    }

    public class CloConfigurationTests
    {
        private static CloConfiguration Sample()
        {
            var conf = new CloConfiguration(new Version(2, 3, 4));
            conf.Flux = 8000;
            // 0.854 is kept in hundredths, so it reads back as 0.85 and ByteLMF is 85.
            conf.LMF = 0.854;
            conf.ProjectName = "Via Roma";
            var outData = new CloOutData();
            outData.CloConsumption = 200;
            outData.YearData[0].Current = 500;
            conf.OutputData = new[] { outData, new CloOutData() };
            return conf;
        }

        [Fact]
        public void FactorsAreStoredInHundredths()
        {
            var conf = Sample();
            Assert.Equal(0.85, conf.LMF);
            Assert.Equal(85, conf.ByteLMF);
            Assert.Equal(conf.LLMF * conf.LSF * conf.LMF, conf.MF, 10);
            // In this sample LLMF is 1.0 and LSF 0.99, so MF is 1.0 x 0.99 x 0.85 = 0.8415.
            Assert.Equal(1.0 * 0.99 * 0.85, conf.MF, 6);
        }

        [Fact]
        public void ZeroFluxIsEmpty()
        {
            var conf = Sample();
            Assert.False(conf.IsEmpty);
            conf.Flux = 0;
            // The sample is non-empty, and setting Flux to zero alone makes it empty.
            Assert.True(conf.IsEmpty);
        }

        [Fact]
        public void DeepCloneSharesNoOutputData()
        {
            var conf = Sample();
            var copy = (CloConfiguration)conf.DeepClone();
            // The source was built with 2.3.4, and the copy reports 2.3.
            Assert.Equal(new Version(2, 3), copy.DbVersion);
            Assert.Equal(conf.LMF, copy.LMF);
            Assert.Equal("Via Roma", copy.ProjectName);
            Assert.IsType<CloOutData[]>(copy.OutputData);
            Assert.NotSame(conf.OutputData, copy.OutputData);
            Assert.NotSame(conf.OutputData[0], copy.OutputData[0]);
            // == compares contents: distinct objects holding the same data are equal.
            Assert.True(conf.OutputData[0] == copy.OutputData[0]);
            copy.OutputData[0].YearData[0].Current = 700;
            // The copy's year data is its own, so the source keeps 500.
            Assert.Equal(500, conf.OutputData[0].YearData[0].Current);
        }

        [Fact]
        public void DeepCloneWorksWithoutOutputData()
        {
            var conf = new CloConfiguration(new Version(1, 0));
            var copy = (CloConfiguration)conf.DeepClone();
            // A null OutputData is cloned as null rather than failing.
            Assert.Null(copy.OutputData);
        }

        [Fact]
        public void ShallowCloneSharesOutputData()
        {
            var conf = Sample();
            var copy = (CloConfiguration)conf.ShallowClone();
            // A shallow clone shares the very same OutputData array.
            Assert.Same(conf.OutputData, copy.OutputData);
            Assert.Equal(conf.Flux, copy.Flux);
        }

        [Theory]
        [InlineData(true)]
        [InlineData(false)]
        public void CloneWorksWithoutDbVersion(bool deep)
        {
            var conf = new CloConfiguration();
            var copy = (CloConfiguration)(deep ? conf.DeepClone() : conf.ShallowClone());
            Assert.Null(copy.DbVersion);
        }

        [Theory]
        [InlineData(true)]
        [InlineData(false)]
        public void CloneKeepsEvvanixCodeAndMaintenanceFactors(bool deep)
        {
            var conf = Sample();
            conf.EvvanixProductCode = "EV-9";
            conf.LLMF = 0.95;
            conf.ByteLSF = 97;
            var copy = (CloConfiguration)(deep ? conf.DeepClone() : conf.ShallowClone());
            Assert.Equal("EV-9", copy.EvvanixProductCode);
            // The factors come back as their byte hundredths: LLMF 0.95 as 95, LMF 0.854 as 85,
            // and ByteLSF as the 97 set directly.
            Assert.Equal(new byte[] { 95, 85, 97 }, new[] { copy.ByteLLMF, copy.ByteLMF, copy.ByteLSF });
            Assert.Equal(conf.MF, copy.MF);
        }
    }

    public class CloOutDataTests
    {
        [Fact]
        public void EqualityComparesYearData()
        {
            var a = new CloOutData();
            var b = (CloOutData)a.DeepClone();
            Assert.True(a == b);
            // Every year value counts for equality: changing one Power makes the two differ.
            b.YearData[3].Power = 1.5;
            Assert.True(a != b);
            var shallow = (CloOutData)a.ShallowClone();
            // A shallow clone shares YearData, so this write shows up in a.
            shallow.YearData[4].Current = 9;
            Assert.Equal(9, a.YearData[4].Current);
        }

        [Fact]
        public void SavingAndConsumptionFollowTheDimmingFactor()
        {
            var d = new CloOutData();
            d.NoCloConsumption = 300;
            d.CloConsumption = 200;
            d.CloSaving = 42;
            d.KC02 = 0.5;
            // With these inputs the expected results are 42 at factor 1.0 and 100 at 0.5, and a
            // real consumption of 200 x 0.75 = 150.
            Assert.Equal(42, d.CalcCO2Saving(1.0));
            Assert.Equal(100, d.CalcCO2Saving(0.5));
            Assert.Equal(150, d.RealCloConsumption(0.75));
        }
    }

    public class MappointAndProfileTests
    {
        [Fact]
        public void OutOfRangeValuesFallBackToRome()
        {
            var m = new MappointFile();
            m.LatitudeDegree = 91;
            m.LatitudeMinutes = 60;
            m.LongitudeDegree = -181;
            m.LongitudeMinutes = 99;
            m.OffsetToUTC = 13;
            var rome = MappointFile.Rome();
            // Each out-of-range field falls back to Rome's value on its own, while an in-range
            // negative latitude such as -33 is kept.
            Assert.Equal(rome.LatitudeDegree, m.LatitudeDegree);
            Assert.Equal(rome.LatitudeMinutes, m.LatitudeMinutes);
            Assert.Equal(rome.LongitudeDegree, m.LongitudeDegree);
            Assert.Equal(rome.LongitudeMinutes, m.LongitudeMinutes);
            Assert.Equal(rome.OffsetToUTC, m.OffsetToUTC);
            Assert.Equal(41, rome.LatitudeDegree);
            Assert.Equal(-12, rome.LongitudeDegree);
            Assert.Equal(-1, rome.OffsetToUTC);
            m.LatitudeDegree = -33;
            Assert.Equal(-33, m.LatitudeDegree);
        }

        [Fact]
        public void ProfileCloneIsIndependent()
        {
            var p = new ProfileFile();
            p.IntervalNum = 3;
            p.MinuteDuration[0] = 120;
            p.DimmingValue[1] = 70;
            // The clone copies both arrays, so changing them leaves p unchanged.
            var copy = (ProfileFile)p.DeepClone();
            copy.MinuteDuration[0] = 60;
            copy.DimmingValue[1] = 50;
            Assert.Equal(3, copy.IntervalNum);
            Assert.Equal(120, p.MinuteDuration[0]);
            Assert.Equal(70, p.DimmingValue[1]);
        }
    }
}
