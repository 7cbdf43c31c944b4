/*
 * Exposes native statistics routines as static C# methods, each forwarding its arguments to
 * msparserPINVOKE and returning the native result. Data arrives as vectord wrappers passed by
 * native pointer. Every method taking a vector or deque rethrows a pending native exception after
 * the call, while the scalar-only methods return without that check. Results chain together, since
 * the deviation, standard-error and p-value methods take a mean, median or standard deviation as
 * an argument. meanCentre, logTransform and expTransform return new vectord wrappers that own
 * their native vectors.
 */
namespace quasanix.msparser {

using System;
using System.Runtime.InteropServices;

/// <summary>
/// There is no public constructor, and every public member is static, so callers use the type
/// directly.
/// </summary>
public class ms_quant_stats : global::System.IDisposable {
  protected bool swigCMemOwn;
  private HandleRef swigCPtr;

  internal ms_quant_stats(IntPtr cPtr, bool cMemoryOwn) {
    swigCMemOwn = cMemoryOwn;
    swigCPtr = new HandleRef(this, cPtr);
  }

  internal static HandleRef getCPtr(ms_quant_stats obj) {
    return (obj == null) ? new HandleRef(null, IntPtr.Zero) : obj.swigCPtr;
  }

  internal static HandleRef swigRelease(ms_quant_stats obj) {
    if (obj != null) {
      if (!obj.swigCMemOwn)
        throw new ApplicationException("Cannot release ownership as memory is not owned");
      HandleRef ptr = obj.swigCPtr;
      obj.swigCMemOwn = false;
      obj.Dispose();
      return ptr;
    } else {
      return new HandleRef(null, IntPtr.Zero);
    }
  }

  /// <summary>
  /// The finalizer reaches the same Dispose logic with disposing set to false.
  /// </summary>
  ~ms_quant_stats() {
    Dispose(false);
  }

  public void Dispose() {
    Dispose(true);
    global::System.GC.SuppressFinalize(this);
  }

  /// <summary>
  /// When the instance owns its native object, the flag is cleared and MethodAccessException is
  /// thrown, so the handle is not zeroed on that call. A later call, such as from the finalizer
  /// when the throw skipped SuppressFinalize in Dispose(), sees the flag false and only zeroes the
  /// handle. An unowned instance just has its handle zeroed.
  /// </summary>
  protected virtual void Dispose(bool disposing) {
    lock(this) {
      if(swigCPtr.Handle != IntPtr.Zero) {
        if (swigCMemOwn) {
          swigCMemOwn = false;
          throw new global::System.MethodAccessException("C++ destructor does not have public access");
        }
        swigCPtr = new HandleRef(null, IntPtr.Zero);
      }
    }
  }

  /// <summary>
  /// Both out values are filled by the native call. If a native exception is pending it is
  /// rethrown, so the caller never reads them.
  /// </summary>
  public static void detectOutliers(vectord sample, string outlierMethod, out uint OUTPUT, out uint arg3) {
    msparserPINVOKE.ms_quant_stats_detectOutliers__SWIG_0(vectord.getCPtr(sample), outlierMethod, out OUTPUT, out arg3);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// This overload adds sigLevel and calls a separate native entry point.
  /// </summary>
  public static void detectOutliers(vectord sample, string outlierMethod, double sigLevel, out uint OUTPUT, out uint arg4) {
    msparserPINVOKE.ms_quant_stats_detectOutliers__SWIG_1(vectord.getCPtr(sample), outlierMethod, sigLevel, out OUTPUT, out arg4);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// maxOutliers and the other counts in this class are uint. A negative int cast with (uint) wraps
  /// in the default unchecked context, for example (uint)(-1) becomes 4294967295, and reaches the
  /// native side as that large value.
  /// </summary>
  public static void testRosners(vectord sample, uint maxOutliers, double sigLevel, out uint OUTPUT, out uint arg4) {
    msparserPINVOKE.ms_quant_stats_testRosners(vectord.getCPtr(sample), maxOutliers, sigLevel, out OUTPUT, out arg4);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
  }

  /// <summary>
  /// It takes scalars only, so no pending-exception check follows, and the int result is the native
  /// one.
  /// </summary>
  public static int testDixonsN9(uint sampleSize, double min, double x2, double xn_1, double max, double sigLevel) {
    int ret = msparserPINVOKE.ms_quant_stats_testDixonsN9(sampleSize, min, x2, xn_1, max, sigLevel);
    return ret;
  }

  public static int testGrubbsN2(uint sampleSize, double min, double mean, double max, double stdev, double sigLevel) {
    int ret = msparserPINVOKE.ms_quant_stats_testGrubbsN2(sampleSize, min, mean, max, stdev, sigLevel);
    return ret;
  }

  /// <summary>
  /// It fills both out doubles, rethrows any pending native exception, and only then returns the
  /// native bool.
  /// </summary>
  public static bool testShapiroWilkW(vectord sample, out double OUTPUT, out double arg2) {
    bool ret = msparserPINVOKE.ms_quant_stats_testShapiroWilkW(vectord.getCPtr(sample), out OUTPUT, out arg2);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double binomialCoefficient(uint n, uint k) {
    double ret = msparserPINVOKE.ms_quant_stats_binomialCoefficient(n, k);
    return ret;
  }

  public static double sum(vectord data) {
    double ret = msparserPINVOKE.ms_quant_stats_sum(vectord.getCPtr(data));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double sumsq(vectord data) {
    double ret = msparserPINVOKE.ms_quant_stats_sumsq(vectord.getCPtr(data));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The result is wrapped with ownership true, so the caller owns the new native vector and should
  /// dispose it. logTransform and expTransform below return owned vectors the same way.
  /// </summary>
  public static vectord meanCentre(vectord data, double mean) {
    vectord ret = new vectord(msparserPINVOKE.ms_quant_stats_meanCentre(vectord.getCPtr(data), mean), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static vectord logTransform(vectord data) {
    vectord ret = new vectord(msparserPINVOKE.ms_quant_stats_logTransform(vectord.getCPtr(data)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static vectord expTransform(vectord logData) {
    vectord ret = new vectord(msparserPINVOKE.ms_quant_stats_expTransform(vectord.getCPtr(logData)), true);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// The overloads differ only in container: a vectord or a native double deque wrapper, each
  /// passed through its own getCPtr.
  /// </summary>
  public static double sortedMedian(vectord data) {
    double ret = msparserPINVOKE.ms_quant_stats_sortedMedian__SWIG_0(vectord.getCPtr(data));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double sortedMedian(SWIGTYPE_p_std__dequeT_double_t data) {
    double ret = msparserPINVOKE.ms_quant_stats_sortedMedian__SWIG_1(SWIGTYPE_p_std__dequeT_double_t.getCPtr(data));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double unsortedMedian(vectord data) {
    double ret = msparserPINVOKE.ms_quant_stats_unsortedMedian(vectord.getCPtr(data));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double arithmeticMean(vectord data) {
    double ret = msparserPINVOKE.ms_quant_stats_arithmeticMean(vectord.getCPtr(data));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// data and weights are separate vectors, and their lengths are not compared on the managed side.
  /// </summary>
  public static double weightedArithmeticMean(vectord data, vectord weights) {
    double ret = msparserPINVOKE.ms_quant_stats_weightedArithmeticMean(vectord.getCPtr(data), vectord.getCPtr(weights));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double geometricMean(vectord data) {
    double ret = msparserPINVOKE.ms_quant_stats_geometricMean(vectord.getCPtr(data));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double weightedGeometricMean(vectord data, vectord weights) {
    double ret = msparserPINVOKE.ms_quant_stats_weightedGeometricMean(vectord.getCPtr(data), vectord.getCPtr(weights));
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// Because the mean is a parameter, results chain: arithmeticMean(data) gives the mean,
  /// arithmeticStandardDeviation(data, mean) gives the stdev, and
  /// arithmeticStandardErrorOfMean(stdev, n) takes that stdev with the sample size.
  /// </summary>
  public static double arithmeticStandardDeviation(vectord data, double arithmeticMean) {
    double ret = msparserPINVOKE.ms_quant_stats_arithmeticStandardDeviation(vectord.getCPtr(data), arithmeticMean);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double arithmeticStandardErrorOfMean(double arithmeticStdev, uint sampleSize) {
    double ret = msparserPINVOKE.ms_quant_stats_arithmeticStandardErrorOfMean(arithmeticStdev, sampleSize);
    return ret;
  }

  public static double geometricStandardDeviation(vectord data, double geometricMean) {
    double ret = msparserPINVOKE.ms_quant_stats_geometricStandardDeviation(vectord.getCPtr(data), geometricMean);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// It takes the same stdev and sampleSize inputs as the mean version but calls a separate native
  /// routine.
  /// </summary>
  public static double arithmeticStandardErrorOfMedian(double arithmeticStdev, uint sampleSize) {
    double ret = msparserPINVOKE.ms_quant_stats_arithmeticStandardErrorOfMedian(arithmeticStdev, sampleSize);
    return ret;
  }

  public static double weightedArithmeticStandardDeviation(vectord data, vectord weights, double weightedMean) {
    double ret = msparserPINVOKE.ms_quant_stats_weightedArithmeticStandardDeviation(vectord.getCPtr(data), vectord.getCPtr(weights), weightedMean);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  /// <summary>
  /// It takes the weights vector again alongside the weighted stdev and sample size, so the same
  /// weights used for the weighted mean are passed here too.
  /// </summary>
  public static double weightedArithmeticStandardError(vectord weights, double weightedStdev, uint sampleSize) {
    double ret = msparserPINVOKE.ms_quant_stats_weightedArithmeticStandardError(vectord.getCPtr(weights), weightedStdev, sampleSize);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double weightedGeometricStandardDeviation(vectord data, vectord weights, double weightedMean) {
    double ret = msparserPINVOKE.ms_quant_stats_weightedGeometricStandardDeviation(vectord.getCPtr(data), vectord.getCPtr(weights), weightedMean);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double normalCumulativeProbability(double x0) {
    double ret = msparserPINVOKE.ms_quant_stats_normalCumulativeProbability(x0);
    return ret;
  }

  public static double normalCriticalValue(double p) {
    double ret = msparserPINVOKE.ms_quant_stats_normalCriticalValue(p);
    return ret;
  }

  /// <summary>
  /// Degrees of freedom are uint, and sigLevel is passed as given with no managed range check; the
  /// chi-square and Snedecor methods below do the same.
  /// </summary>
  public static double studentsCriticalValue(uint df, double sigLevel) {
    double ret = msparserPINVOKE.ms_quant_stats_studentsCriticalValue(df, sigLevel);
    return ret;
  }

  public static double chisqUpperCriticalValue(uint df, double sigLevel) {
    double ret = msparserPINVOKE.ms_quant_stats_chisqUpperCriticalValue(df, sigLevel);
    return ret;
  }

  public static double chisqLowerCriticalValue(uint df, double sigLevel) {
    double ret = msparserPINVOKE.ms_quant_stats_chisqLowerCriticalValue(df, sigLevel);
    return ret;
  }

  public static double snedecorsCriticalValue(uint df1, uint df2, double sigLevel) {
    double ret = msparserPINVOKE.ms_quant_stats_snedecorsCriticalValue(df1, df2, sigLevel);
    return ret;
  }

  /// <summary>
  /// It takes only scalars, such as a mean and stdev produced by the methods above, so no
  /// pending-exception check follows.
  /// </summary>
  public static double calculateNormalMeanPvalue(double populationMean, double mean, double stdev, uint sampleSize) {
    double ret = msparserPINVOKE.ms_quant_stats_calculateNormalMeanPvalue(populationMean, mean, stdev, sampleSize);
    return ret;
  }

  public static double calculateNormalMedianPvalue(double populationMedian, double median, double stdev, uint sampleSize) {
    double ret = msparserPINVOKE.ms_quant_stats_calculateNormalMedianPvalue(populationMedian, median, stdev, sampleSize);
    return ret;
  }

  /// <summary>
  /// This is the only p-value method with a vector argument, and so the only one followed by a
  /// pending-exception check.
  /// </summary>
  public static double calculateNormalWeightedPvalue(double populationMean, double weightedMean, vectord weights, double weightedStdev, uint sampleSize) {
    double ret = msparserPINVOKE.ms_quant_stats_calculateNormalWeightedPvalue(populationMean, weightedMean, vectord.getCPtr(weights), weightedStdev, sampleSize);
    if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
    return ret;
  }

  public static double medianStandardErrorCorrection(uint sampleSize) {
    double ret = msparserPINVOKE.ms_quant_stats_medianStandardErrorCorrection(sampleSize);
    return ret;
  }

  public static double poissonDensity(double lambda, uint k) {
    double ret = msparserPINVOKE.ms_quant_stats_poissonDensity(lambda, k);
    return ret;
  }

}

}
